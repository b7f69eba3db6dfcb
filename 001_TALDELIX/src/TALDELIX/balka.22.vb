' Handlers on the balka beam form that size longitudinal bars, stirrup spacing and load input
' layouts from text fields, and write the results as line-per-diameter lists in Text3, Text4 and
' Text6, with a header in Text5. The two table builders walk the same 16 diameter rows of qd,
' convert each to a bar count and a spacing, blank rows whose spacing falls below a per-row
' minimum, and append one line per row. The step handlers take a value from an input box or, when
' iredd is nonzero, from the preset siredd, then derive the bar count from the section width and
' call stat() and usually zapoma(). The toolbar and menu handlers keep exactly one group of load
' fields visible and record the chosen layout in Tb4.Items(1).ImageIndex so later button clicks
' restore it. Nearly every handler also copies sys8 into sys9.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the equivalent-reinforcement table: from one chosen diameter and step it finds, for
    ''' each of the 16 diameters, the bar count and spacing giving the same total area. Text2's
    ''' background colour selects which layer supplies the data: &amp;HFFC0C0 uses the upper
    ''' controls (kchs, shp1, ksst, cover in Text1(25)), &amp;HC0C0FF the lower ones (kchr, shp,
    ''' krst, Text1(20)).
    ''' </summary>
    Public Sub rhyh_Click(eventSender As Object, eventArgs As EventArgs) Handles rhyh.Click
        Dim kolst As Short
        Dim qb As Double
        Dim fshp As Short
        ' The &HC0C0C0 colour is handled first by running Command3_Click, before the colour checks
        ' below are made.
        If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HC0C0C0 Then Command3_Click(Command3, New System.EventArgs())
        If errtg.Checked = False Then
            MsgBox("Для расчета эквивалентного армирования необходимо выбрать режим проверки продольного армирования, указать диаметр арматуры (верхней или нижней) и задать для нее шаг. В результате расчета для других диаметров арматуры будет подобран требуемый шаг.", MsgBoxStyle.Exclamation, "Расчет эквивалентного армирования")
            Exit Sub
        End If
        If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HFFC0C0 Then
            ' A diameter index of -1 or a zero step means nothing was chosen, so the calculation
            ' cannot start.
            If kchs = -1 Or VB.Val(shp1.Text) = 0 Then
                MsgBox("Укажите диаметр арматуры и шаг !", MsgBoxStyle.Exclamation, "Расчет эквивалентного армирования")
                Exit Sub
            End If
            fshp = kchs
            qb = CDbl(VB.Val(shp1.Text))
            kolst = CShort(VB.Val(ksst.Text))
        End If
        If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HC0C0FF Then
            If kchr = -1 Or VB.Val(shp.Text) = 0 Then
                MsgBox("Укажите диаметр арматуры и шаг !", MsgBoxStyle.Exclamation, "Расчет эквивалентного армирования")
                Exit Sub
            End If
            qb = CDbl(VB.Val(shp.Text))
            fshp = kchr
            kolst = CShort(VB.Val(krst.Text))
        End If
        Text3.Text = ""
        Text4.Text = ""
        Text6.Text = ""
        Dim zs1 As String
        Dim qz As Short
        Dim zet As Short
        Dim i As Short
        Dim shh As Short
        Dim qq As Double
        Dim qs As Double
        ' qq is the bar area per millimetre of step; for example an area of 2 with a 200 step
        ' gives 0.01, shown below as 10.0 after the ×1000. qs is the total area of the original
        ' bar layer.
        qq = qd((fshp + 1)) / qb
        qs = qd((fshp + 1)) * kolst
        ' Keeps the user's own bar count so the chosen diameter's row reproduces it exactly.
        shh = kolst
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        Text5.Text = ""
        Text5.Text = "Расчет эквивалентного армирования :" + vbNewLine + vbNewLine
        sys9 = sys8
        Text5.Text = Text5.Text + "Интенсивность армирования, см2/м - " + VB.Format(qq * 1000, "0.0##") + vbNewLine
        ' MsgBox returns 2 for Cancel, 6 for Yes and 7 for No; No computes spacing only, while Yes
        ' also fits whole bars into the section width.
        zet = CShort(MsgBox("Выполнить расчет для заданной ширины сечения ?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Расчет эквивалентного армирования"))
        If zet = 2 Then Exit Sub
        For i = 1 To 16
            ' Same-intensity spacing for diameter i: its bar area divided by qq.
            qz = CShort(qd(i) / qq)
            If zet = 7 Then
            Else
                ' Adding 0.5 before formatting to a whole number pushes fractions up; a count of
                ' 3.2 becomes 3.7 and formats to 4.
                kolst = CShort(VB.Val(VB.Format(qs / qd(i) + 0.5, "0")))
                If kolst = 0 Then kolst = 1
                If i = fshp + 1 Then kolst = shh
                ' Spacing spreads the bars over the width (Text1(1)×1000) less twenty times the
                ' cover field, across count−1 gaps; width 1, cover 3 and 5 bars give 940/4+0.01,
                ' stored as 235. CShort rounds, and the 0.01 nudges exact halves.
                If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HFFC0C0 And kolst > 1 Then qz = CShort((1000 * VB.Val(Text1(CShort(1)).Text) - 20 * VB.Val(Text1(CShort(25)).Text)) / (kolst - 1) + 0.01)
                If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HC0C0FF And kolst > 1 Then qz = CShort((1000 * VB.Val(Text1(CShort(1)).Text) - 20 * VB.Val(Text1(CShort(20)).Text)) / (kolst - 1) + 0.01)
                ' A single bar has no gap, so its spacing is the whole width ×1000.
                If kolst = 1 Then qz = CShort(1000 * VB.Val(Text1(CShort(1)).Text))
            End If
            ' Per-diameter minimum spacing; a row below its limit is reported with count 0 and
            ' spacing 0. Row 1's limit depends on whether Text2 starts with 5 or 6; any other
            ' prefix skips the check for row 1.
            If i = 1 And qz < 10 And VB.Val(VB.Left(Text2.Text, 3)) = 5 Then
                qz = 0
                kolst = 0
            End If
            If i = 1 And qz < 12 And VB.Val(VB.Left(Text2.Text, 3)) = 6 Then
                qz = 0
                kolst = 0
            End If
            If i = 2 And qz < 14 Then
                qz = 0
                kolst = 0
            End If
            If i = 3 And qz < 16 Then
                qz = 0
                kolst = 0
            End If
            If i = 4 And qz < 18 Then
                qz = 0
                kolst = 0
            End If
            If i = 5 And qz < 20 Then
                qz = 0
                kolst = 0
            End If
            If i = 6 And qz < 24 Then
                qz = 0
                kolst = 0
            End If
            If i = 7 And qz < 28 Then
                qz = 0
                kolst = 0
            End If
            If i = 8 And qz < 32 Then
                qz = 0
                kolst = 0
            End If
            If i = 9 And qz < 36 Then
                qz = 0
                kolst = 0
            End If
            If i = 10 And qz < 40 Then
                qz = 0
                kolst = 0
            End If
            If i = 11 And qz < 44 Then
                qz = 0
                kolst = 0
            End If
            If i = 12 And qz < 50 Then
                qz = 0
                kolst = 0
            End If
            If i = 13 And qz < 56 Then
                qz = 0
                kolst = 0
            End If
            If i = 14 And qz < 64 Then
                qz = 0
                kolst = 0
            End If
            If i = 15 And qz < 72 Then
                qz = 0
                kolst = 0
            End If
            If i = 16 And qz < 80 Then
                qz = 0
                kolst = 0
            End If
            zs1 = ""
            ' The count goes to Text3 unless the user chose No and the row passed the minimum
            ' checks; the spacing is always appended to Text4.
            If Not (qz = 0 And kolst = 0) And zet = 7 Then GoTo m_p1
            sys9 = sys8
            Text3.Text = Text3.Text & Str(kolst) & vbNewLine
m_p1:
            Text4.Text = Text4.Text & Str(qz) & vbNewLine
        Next i

    End Sub
    Sub rsh_Click(eventSender As Object, eventArgs As EventArgs) Handles rsh.Click
        ' Checking rsh clears rgh, so the pair behaves as an exclusive choice.
        rsh.Checked = True
        rgh.Checked = False
        sys9 = sys8
    End Sub
    Public Sub rszo_Click(eventSender As Object, eventArgs As EventArgs) Handles rszo.Click
        sys9 = sys8
        ' Checked is flipped by hand on every click.
        If rszo.Checked = True Then
            rszo.Checked = False
        Else
            rszo.Checked = True
        End If
    End Sub
    Public Sub rt1_Click(eventSender As Object, eventArgs As EventArgs) Handles rt1.Click
        ' rt1 is a five-element control array; the clicked one ends checked and the other four
        ' cleared, like a radio group.
        Dim Index As Short = rt1.GetIndex(eventSender)
        Dim j As Short
        For j = 0 To 4
            If Not j = Index Then rt1(j).Checked = False
        Next j
        sys9 = sys8
        rt1(Index).Checked = True
    End Sub
    ''' <summary>
    ''' Builds the table from a required reinforcement percentage instead of a chosen bar: for each
    ''' of the 16 diameters it finds the number of lower bars covering the required area, or, when a
    ''' lower step is set, checks whether that step gives enough.
    ''' </summary>
    Public Sub rtee_Click(eventSender As Object, eventArgs As EventArgs) Handles rtee.Click
        Dim zs1 As String
        Dim sc As Double
        Dim i As Short
        ' This local Single hides the shp1 control inside this method; every shp1 below is the
        ' row's bar count.
        Dim shp1 As Single
        Dim qs As Short
        Dim qp As String
        Dim q0 As Double
        If pra.Enabled = False Then
            MsgBox("Отключите учет % армирования по СП63 и задайте процент армирования !", MsgBoxStyle.Exclamation, "Расчет по проценту армирования")
            Exit Sub
        End If
        If VB.Val(pra.Text) = 0 Then
            MsgBox("Задайте процент армирования !", MsgBoxStyle.Exclamation, "Расчет по проценту армирования")
            Exit Sub
        End If
        ' Clears any selected diameter and resets kchs and kchr to -1, so no previous choice of
        ' bar affects this table.
        For i = 0 To 15
            Option3(i).Checked = False
        Next i
        kchs = -1
        kchr = -1
        Command3_Click(Command3, New System.EventArgs())
        Command5_Click(Command5, New System.EventArgs())
        Text3.Text = ""
        Text4.Text = ""
        Text6.Text = ""
        Label11.Text = " % армир"
        ToolTip1.SetToolTip(Label11, "Процент армирования не менее 0.1% !")
        ' qb and qh here are the form's own fields, not locals: width and depth ×100, matching the
        ' cm² area printed below.
        qb = VB.Val(Text1(CShort(1)).Text) * 100
        qh = VB.Val(Text1(CShort(0)).Text) * 100
        ' Required area is section area times percentage/100; 30×50 = 1500 at 0.2% gives 3.00.
        q0 = VB.Val(Text1(CShort(0)).Text) * 100 * VB.Val(Text1(CShort(1)).Text) * 100 * VB.Val(pra.Text) / 100
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        Text5.Text = ""
        Text5.Text = "Расчет по проценту армирования :" + vbNewLine + vbNewLine
        sys9 = sys8
        Text5.Text = Text5.Text + "Площадь сечения, см2 - " + VB.Format(VB.Val(Text1(CShort(0)).Text) * 100 * VB.Val(Text1(CShort(1)).Text) * 100, "0.00") + vbNewLine
        Text5.Text = Text5.Text + "Процент армирования  - " + VB.Format(VB.Val(pra.Text), "0.000") + vbNewLine
        Text5.Text = Text5.Text + "Требуемая площадь армирования, см2 - " + VB.Format(q0, "0.00") + vbNewLine

        For i = 1 To 16
            If VB.Val(shp.Text) = 0 Then
                ' With no step, the count is the whole number of bars whose area fits in q0 plus
                ' one, so the total reaches at least q0.
                shp1 = CShort(Str(Fix(q0 / qd(i)) + 1))
                If shp1 > 1 Then
                    ' Spacing is ten times the width less twice Text1(20), divided by count−1; one
                    ' bar takes the whole width ×10 instead.
                    qs = CShort(Int(10 * (qb - 2 * VB.Val(Text1(CShort(20)).Text)) / Fix(q0 / qd(i))))
                Else
                    qs = CShort(qb * 10)
                End If
            Else
                ' With a step given, the count is how many bars fit at that step; qb 30, Text1(20)
                ' 3 and step 100 give (30−6)/10+1 = 3.4, truncated to 3.
                sc = VB.Val(shp.Text) / 10
                shp1 = CSng(Fix((qb - 2 * VB.Val(Text1(CShort(20)).Text)) / sc + 1))
                ' A step whose bars fall short of the required area gives a count of 0 for that
                ' diameter.
                If shp1 * qd(i) < q0 Then shp1 = 0
                qs = CShort(Fix(sc * 10))
            End If
            ' Same minimum-spacing ladder as in the equivalent table; rejected rows get 0 for both
            ' count and spacing.
            If i = 1 And qs < 10 And VB.Val(VB.Left(Text2.Text, 3)) = 5 Then
                qs = 0
                shp1 = 0
            End If
            If i = 1 And qs < 12 And VB.Val(VB.Left(Text2.Text, 3)) = 6 Then
                qs = 0
                shp1 = 0
            End If
            If i = 2 And qs < 14 Then
                qs = 0
                shp1 = 0
            End If
            If i = 3 And qs < 16 Then
                qs = 0
                shp1 = 0
            End If
            If i = 4 And qs < 18 Then
                qs = 0
                shp1 = 0
            End If
            If i = 5 And qs < 20 Then
                qs = 0
                shp1 = 0
            End If
            If i = 6 And qs < 24 Then
                qs = 0
                shp1 = 0
            End If
            If i = 7 And qs < 28 Then
                qs = 0
                shp1 = 0
            End If
            If i = 8 And qs < 32 Then
                qs = 0
                shp1 = 0
            End If
            If i = 9 And qs < 36 Then
                qs = 0
                shp1 = 0
            End If
            If i = 10 And qs < 40 Then
                qs = 0
                shp1 = 0
            End If
            If i = 11 And qs < 44 Then
                qs = 0
                shp1 = 0
            End If
            If i = 12 And qs < 50 Then
                qs = 0
                shp1 = 0
            End If
            If i = 13 And qs < 56 Then
                qs = 0
                shp1 = 0
            End If
            If i = 14 And qs < 64 Then
                qs = 0
                shp1 = 0
            End If
            If i = 15 And qs < 72 Then
                qs = 0
                shp1 = 0
            End If
            If i = 16 And qs < 80 Then
                qs = 0
                shp1 = 0
            End If
            zs1 = ""
            ' Rejected rows skip the percentage line, so Text6 has fewer lines than Text3 and
            ' Text4 when any row is rejected.
            If qs = 0 And shp1 = 0 Then GoTo m_1
            sc = 0
            ' Achieved percentage = count × bar area / (qb × qh) × 100.
            Text6.Text = Text6.Text & VB.Format(shp1 * qd(i) / qb / qh * 100, " 0.000") & vbNewLine
            qp = pra.Text
            ' A row below the requested percentage shows "%" in Text4 instead of its spacing.
            If VB.Val(qp) <> 0 And shp1 <> 0 And shp1 * qd(i) / qb / qh * 100 < VB.Val(qp) Then zs1 = "%" Else zs1 = ""
m_1:
            Text3.Text = Text3.Text & Str(shp1) & vbNewLine
            sys9 = sys8
            If zs1 = "" Then Text4.Text = Text4.Text & Str(qs) & vbNewLine
            If zs1 <> "" Then Text4.Text = Text4.Text & "%" & vbNewLine
        Next i

    End Sub
    ''' <summary>
    ''' Sets the stirrup step from user input or, when iredd is nonzero, from siredd without
    ''' prompting.
    ''' </summary>
    Sub shh_Click(eventSender As Object, eventArgs As EventArgs) Handles shh.Click
        sys9 = sys8
        Dim indx As Short
        Dim zs1 As String
        If iredd = 0 Then
            zs1 = InputBox("Введите значение шага в мм кратно 10мм:", "Шаг хомутов")
        Else
            zs1 = siredd
        End If
        ' An empty string, which is also what Cancel on the input box returns, leaves everything
        ' unchanged.
        If zs1 = "" Then Exit Sub
        indx = InStr(1, zs1, ",", CompareMethod.Text)
        ' Val reads only a period as decimal separator, so the first comma is turned into a period
        ' before parsing.
        If indx > 0 Then zs1 = VB.Left(zs1, indx - 1) & "." & VB.Right(zs1, Len(zs1) - indx)
        ' Negative input is made positive and truncated down to a multiple of 10: 157 shows as
        ' 150, and Text1(12) stores 15.
        shh.Text = VB.Format(Fix(System.Math.Abs(VB.Val(zs1)) / 10) * 10, "0") & " - Шаг хомутов, мм (0-произвольно)"
        Text1(CShort(12)).Text = VB.Format(Fix(System.Math.Abs(VB.Val(zs1)) / 10), "0")
        stat()
        ' zapoma() runs only for a prompted entry, not for a preset one.
        If iredd = 0 Then zapoma()
    End Sub

    ''' <summary>
    ''' Sets the lower bar step and derives the lower bar count from the section width; a step of 0
    ''' sets the count to 0, meaning free choice.
    ''' </summary>
    Public Sub shp_Click(eventSender As Object, eventArgs As EventArgs) Handles shp.Click
        Dim shpw As Single
        Dim indx As Short
        Dim zs1 As String
        If iredd = 0 Then
            zs1 = InputBox("Введите значение шага, мм", "Шаг продольной нижней")
        Else
            zs1 = siredd
        End If
        If zs1 = "" Then Exit Sub
        indx = InStr(1, zs1, ",", CompareMethod.Text)
        If indx > 0 Then zs1 = VB.Left(zs1, indx - 1) & "." & VB.Right(zs1, Len(zs1) - indx)
        sys9 = sys8
        shp.Text = VB.Format(VB.Val(zs1), "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
        If VB.Val(zs1) = 0 Then
            krst.Text = "0 - Количество нижних стержней (0-произвольно)"
        Else
            ' With toolbar button 1 checked the width is Text1(1)×100; otherwise dvut() must run
            ' first because it fills jb.
            If _Toolbar4_Button1.Checked = True Then
                shpw = CSng(VB.Val(Text1(CShort(1)).Text) * 100)
            Else
                dvut()
                shpw = jb
            End If
            If iredd <> 1 Then
                If _Toolbar4_Button1.Checked = True And CheckBox1.Checked = True Then
                    ' Count = Fix(gaps + 1.01). Width 100, Text1(20) 3 and step 200 give 94/200×10
                    ' = 4.7, then 5.71, so 5 bars; the 0.01 stops an exact quotient that lands
                    ' just under a whole number from losing a bar. The CheckBox1 variant subtracts
                    ' step/10 instead of twice the cover.
                    krst.Text = VB.Format(Fix((shpw - VB.Val(zs1) / 10) / VB.Val(zs1) * 10 + 1.01), "0") & " - Количество нижних стержней (0-произвольно)"
                Else
                    krst.Text = VB.Format(Fix((shpw - 2 * VB.Val(Text1(CShort(20)).Text)) / VB.Val(zs1) * 10 + 1.01), "0") & " - Количество нижних стержней (0-произвольно)"
                End If
            End If
            ' With iredd = 1 the count is taken from siredd1 instead of being computed; other
            ' nonzero iredd values use the preset step but still compute the count and call
            ' zapoma().
            If iredd = 1 Then krst.Text = siredd1 & " - Количество нижних стержней (0-произвольно)"
        End If
        stat()
        If iredd <> 1 Then zapoma()
    End Sub
    ''' <summary>
    ''' Mirror of shp_Click for the upper layer: fills ksst, uses jb_ from dvut() and the cover in
    ''' Text1(25).
    ''' </summary>
    Public Sub shp1_Click(eventSender As Object, eventArgs As EventArgs) Handles shp1.Click
        ' This local Single hides the shp control within this method and holds the width.
        Dim shp As Single
        Dim indx As Short
        Dim zs1 As String
        If iredd = 0 Then
            zs1 = InputBox("Введите значение шага, мм", "Шаг продольной верхней")
        Else
            zs1 = siredd
        End If
        If zs1 = "" Then Exit Sub
        indx = InStr(1, zs1, ",", CompareMethod.Text)
        If indx > 0 Then zs1 = VB.Left(zs1, indx - 1) & "." & VB.Right(zs1, Len(zs1) - indx)
        sys9 = sys8
        shp1.Text = VB.Format(VB.Val(zs1), "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
        If VB.Val(zs1) = 0 Then
            ksst.Text = "0 - Количество верхних стержней (0-произвольно)"
        Else
            If _Toolbar4_Button1.Checked = True Then
                shp = CSng(VB.Val(Text1(CShort(1)).Text) * 100)
            Else
                dvut()
                shp = jb_
            End If
            If iredd <> 1 Then
                If _Toolbar4_Button1.Checked = True And CheckBox1.Checked = True Then
                    ksst.Text = VB.Format(Fix((shp - VB.Val(zs1) / 10) / VB.Val(zs1) * 10 + 1.01), "0") & " - Количество верхних стержней (0-произвольно)"
                Else
                    ksst.Text = VB.Format(Fix((shp - 2 * VB.Val(Text1(CShort(25)).Text)) / VB.Val(zs1) * 10 + 1.01), "0") & " - Количество верхних стержней (0-произвольно)"

                End If
            End If
            If iredd = 1 Then ksst.Text = siredd1 & " - Количество верхних стержней (0-произвольно)"
        End If
        stat()
        If iredd <> 1 Then zapoma()
    End Sub
    Private Sub Slider1_Click()

    End Sub

    Public Sub t319_Click(eventSender As Object, eventArgs As EventArgs) Handles t319.Click
        ' Checked is flipped by hand on every click.
        If t319.Checked = True Then
            t319.Checked = False
        Else
            t319.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Shows exactly one group of load fields for the clicked button. Item 1 serves two layouts,
    ''' and its current ImageIndex, 8 or 11, set by the menu handler, decides which one appears;
    ''' items 3 and 4 each have a fixed layout.
    ''' </summary>
    Private Sub Tb4_ButtonClick(eventSender As Object, eventArgs As EventArgs) Handles _Tb4_Button1.Click, _Tb4_Button2.Click, _Tb4_Button3.Click, _Tb4_Button4.Click
        Dim tbItem As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)
        If (tbItem.Owner.Items.IndexOf(tbItem) = 1) And (Tb4.Items(tbItem.Owner.Items.IndexOf(tbItem)).ImageIndex = 8) Then
            Text10.Visible = True
            Text100.Visible = True
            Text14.Visible = False
            Text16.Visible = False
            Text140.Visible = False
            Text160.Visible = False
            Text1(CShort(3)).Visible = False
            Text1(CShort(7)).Visible = False
            Image4.Image = ImageList1.Images(8)
        End If
        If tbItem.Owner.Items.IndexOf(tbItem) = 3 Then
            Text10.Visible = False
            Text14.Visible = True
            Text16.Visible = False
            Text100.Visible = False
            Text140.Visible = True
            Text160.Visible = False
            Text1(CShort(3)).Visible = False
            Text1(CShort(7)).Visible = False
            Image4.Image = ImageList1.Images(9)
        End If
        If tbItem.Owner.Items.IndexOf(tbItem) = 4 Then
            Text10.Visible = False
            Text14.Visible = False
            Text16.Visible = True
            Text100.Visible = False
            Text140.Visible = False
            Text160.Visible = True
            Text1(CShort(3)).Visible = False
            Text1(CShort(7)).Visible = False
            Image4.Image = ImageList1.Images(10)
        End If
        If (tbItem.Owner.Items.IndexOf(tbItem) = 1) And (Tb4.Items(tbItem.Owner.Items.IndexOf(tbItem)).ImageIndex = 11) Then
            Text1(CShort(3)).Visible = True
            Text1(CShort(7)).Visible = True
            Text10.Visible = False
            Text14.Visible = False
            Text16.Visible = False
            Text100.Visible = False
            Text140.Visible = False
            Text160.Visible = False
            Image4.Image = ImageList1.Images(11)
        End If
    End Sub
    ''' <summary>
    ''' Switches from the item 3 layout to the item 4 layout, carrying the values from Text14 and
    ''' Text140 into Text16 and Text160 so the entry is kept.
    ''' </summary>
    Private Sub tb4_mn3()
        ' iris1uu is 1 only while the swap and zapomq() run and is cleared before redrawing.
        iris1uu = 1
        Tb4.Items(3).Visible = False
        Tb4.Items(4).Visible = True
        Text10.Visible = False
        Text14.Visible = False
        Text16.Visible = True
        Text16.Text = Text14.Text
        Text14.Text = ""
        Text100.Visible = False
        Text140.Visible = False
        Text160.Visible = True
        Text160.Text = Text140.Text
        Text140.Text = ""
        Image4.Image = ImageList1.Images(10)
        Text1(CShort(3)).Visible = False
        Text1(CShort(7)).Visible = False
        zapomq()
        iris1uu = 0
        ' When iris1uu1 is 1 the fields are swapped but none of the refresh calls below run.
        If iris1uu1 = 1 Then Exit Sub
        m_obn()
        ris1()
        risq()
        ch3jk()
        If ikons = 0 Then rism()
    End Sub
    Private Sub Tb4_ButtonMenuClick(eventSender As Object, eventArgs As EventArgs) Handles _Tb4_Button1_ButtonMenu1.Click, _Tb4_Button1_ButtonMenu2.Click, _Tb4_Button3_ButtonMenu1.Click, _Tb4_Button4_ButtonMenu1.Click
        Dim cc As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripMenuItem)
        ' A tbmen of 1 or 3 forces a layout whatever menu item was clicked.
        If tbmen = 1 Then
            tb4_mn3()
            Exit Sub
        End If
        If tbmen = 3 Then
            tb4_mn1()
            Exit Sub
        End If
        ' "изменить" toggles between items 3 and 4; the Exit Sub matters because tb4_mn3 makes
        ' item 4 visible, and falling through would let the next test switch straight back.
        If Tb4.Items(3).Visible = True And cc.Text = "изменить" Then
            tb4_mn3()
            Exit Sub
        End If
        If Tb4.Items(4).Visible = True And cc.Text = "изменить" Then tb4_mn4()
        If cc.Text = "треугольная" Then
            Text1(CShort(3)).Visible = True
            Text1(CShort(7)).Visible = True
            Text10.Visible = False
            Text14.Visible = False
            Text16.Visible = False
            Text100.Visible = False
            Text140.Visible = False
            Text160.Visible = False
            Image4.Image = ImageList1.Images(11)
            ' Storing ImageIndex 11 makes a later click on item 1 reopen the triangular fields in
            ' Tb4_ButtonClick.
            Tb4.Items(1).ImageIndex = 11
            Exit Sub
        End If
        If cc.Text = "равномерная" Then
            tb4_mn1()
        End If
    End Sub
    ''' <summary>
    ''' Inverse of tb4_mn3: moves the values back into Text14 and Text140, shows item 3 and hides
    ''' item 4, with the same iris1uu guard and refresh sequence.
    ''' </summary>
    Private Sub tb4_mn4()
        iris1uu = 1
        Tb4.Items(4).Visible = False
        Tb4.Items(3).Visible = True
        Text14.Text = Text16.Text
        Text16.Text = ""
        Text10.Visible = False
        Text14.Visible = True
        Text16.Visible = False
        Text140.Text = Text160.Text
        Text160.Text = ""
        Text100.Visible = False
        Text140.Visible = True
        Text160.Visible = False
        Image4.Image = ImageList1.Images(9)
        Text1(CShort(3)).Visible = False
        Text1(CShort(7)).Visible = False
        zapomq()
        iris1uu = 0
        If iris1uu1 = 1 Then Exit Sub
        m_obn()
        ris1()
        risq()
        ch3jk()
        If ikons = 0 Then rism()
    End Sub
    ''' <summary>
    ''' Shows the uniform-load fields and sets item 1's ImageIndex to 8, the value Tb4_ButtonClick
    ''' checks.
    ''' </summary>
    Private Sub tb4_mn1()
        Text1(CShort(3)).Visible = False
        Text1(CShort(7)).Visible = False
        Text10.Visible = True
        Text14.Visible = False
        Text16.Visible = False
        Text100.Visible = True
        Text140.Visible = False
        Text160.Visible = False
        Image4.Image = ImageList1.Images(8)
        Tb4.Items(1).ImageIndex = 8
    End Sub
    Private Sub Text1_KeyPress(eventSender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = Text1.GetIndex(eventSender)
        ' A comma only brings a warning; the keystroke still reaches the box, and only a key with
        ' code 0 is marked handled.
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        sys9 = sys8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
End Class
End Namespace
