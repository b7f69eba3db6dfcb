' Sorts row grids of the beam form by the value in column 2, then runs the form's calculation once
' for MS1 alone when ikons is 0, or once per enabled position 6 to 12 (left cantilever, spans,
' right cantilever). Before each run it loads that position's stored maxima from qrmaxi and
' qrmmaxi into shared globals and sets the Toolbar3 buttons for the position. After cmd1_Click,
' Command5 and Command3 it copies the outputs into column kr of st14. The user's check boxes,
' toolbar states, selected option, visible grid and pictures are saved before the loop and put
' back after it, so that order must be kept. _Label3_34_Click then fills kifa from st14; zapohh,
' ksdhf and uwuye write maxima back, set up the progress panel and swap paired values.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form


    Private Sub rasch_prolet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rasch_prolet.Click
        ' iop7 is 1 while this method drives cmd1_Click and the Option7 buttons, so a click
        ' arriving during that time returns at once instead of starting a nested batch.
        If iop7 = 1 Then Exit Sub
        Dim kdrop As Short
        Dim kr As Short
        Dim kl As Short
        Dim ktrop(2) As Short
        Dim str2 As String
        Dim str1 As String
        Dim spo, sjt, str6 As String
        Dim sprog, sr1 As String
        Dim ksel, kotp, kotc As Short
        Dim i, kol, ktr As Short
        Dim strxi(), styi(), stwi() As String
        qmpre = 0
        ch3jk()
        ' When ikons is 0 only MS1 is sorted and one calculation is done, stored as column 7 of
        ' st14; otherwise each grid formq.MS1(6..12) is sorted and each enabled position is
        ' calculated.
        If ikons = 0 Then
            kol = 0
            kol = MS1.Rows
            ' The arrays are indexed by the original row number 1 to Rows - 2; the first and last
            ' rows of the grid take no part in the sort and are never rewritten.
            ReDim styi(kol), strxi(kol), stwi(kol)
            For kr = 6 To 12
                formq.ComboBox1.Items.Clear()
                For i = 1 To MS1.Rows - 2
                    MS1.Row = i
                    MS1.Col = 1
                    styi(i) = MS1.Text
                    MS1.Col = 2
                    strxi(i) = MS1.Text
                    MS1.Col = 3
                    stwi(i) = MS1.Text
                    ' Each item is a fixed-width key plus the original row number, e.g. column 2 =
                    ' "12.5" in row 3 gives "00000012.500000 000003"; the fixed width makes text
                    ' order agree with numeric order for values from 0 to 99999999.999999, and
                    ' rows are rewritten in whatever order ComboBox1 holds its items.
                    formq.ComboBox1.Items.Add(Format$(Val(strxi(i)), "00000000.000000") + " " + Format(i, "000000"))
                Next
                For i = 0 To formq.ComboBox1.Items.Count - 1
                    ' The last six characters give back the original row number (3 in the example
                    ' above), whose saved cells are written into row i + 1, so grid row 1 receives
                    ' the first item, row 2 the second, and so on.
                    kdrop = Val(VB.Right(formq.ComboBox1.Items.Item(i).ToString, 6))
                    MS1.Row = i + 1
                    MS1.Col = 1
                    MS1.Text = styi(kdrop)
                    MS1.Col = 2
                    MS1.Text = strxi(kdrop)
                    MS1.Col = 3
                    MS1.Text = stwi(kdrop)
                Next
            Next
            ' Ch3 and Ch4 are kept in ktr and ktrop(0) because the calculation is run with Ch4 off
            ' and Ch3 on; they are put back once the results are stored.
            If Not Ch3.Checked Then ktr = 0 Else ktr = 1
            If Not Ch4.Checked Then ktrop(0) = 0 Else ktrop(0) = 1
            Option7(7).Checked = True
            Ch4.Checked = False
            Ch3.Checked = True
            ' iop7 and imntop are 1 only across the call to cmd1_Click and are cleared right after
            ' it returns.
            iop7 = 1
            Label13(1).Text = "[ - ]"
            ktipr1 = 0
            imntop = 1
            cmd1_Click()
            imntop = 0
            iop7 = 0
            kr = 7
            ' Results of this single run go to column 7 of st14 with the same row layout as the
            ' per-position loop: scalars as Str text, Text5's text in row 40 with its OLE colour
            ' in row 41, and eight "text^OLE colour" pairs in rows 21 to 28.
            st14(8, kr) = Str(kchs)
            st14(9, kr) = Str(kchr)
            st14(10, kr) = Str(kchp)
            st14(34, kr) = Str(qrshn1)
            st14(35, kr) = Str(qrshv1)
            st14(12, kr) = sra1
            st14(13, kr) = sra2
            st14(14, kr) = sra3
            st14(15, kr) = ssj1
            st14(16, kr) = ssj2
            st14(17, kr) = ssj3
            st14(18, kr) = spo1
            st14(19, kr) = spo2
            st14(20, kr) = spo3
            st14(40, kr) = Text5.Text
            st14(41, kr) = Str(ColorTranslator.ToOle(Text5.BackColor))
            st14(21, kr) = Text8(1).Text + "^" + Str(ColorTranslator.ToOle(Text8(1).BackColor))
            st14(22, kr) = Text8(0).Text + "^" + Str(ColorTranslator.ToOle(Text8(0).BackColor))
            st14(23, kr) = Text8(3).Text + "^" + Str(ColorTranslator.ToOle(Text8(3).BackColor))
            st14(24, kr) = Text8(2).Text + "^" + Str(ColorTranslator.ToOle(Text8(2).BackColor))
            st14(25, kr) = Text8(4).Text + "^" + Str(ColorTranslator.ToOle(Text8(4).BackColor))
            st14(26, kr) = Text25.Text + "^" + Str(ColorTranslator.ToOle(Text25.BackColor))
            st14(27, kr) = Text24.Text + "^" + Str(ColorTranslator.ToOle(Text24.BackColor))
            st14(28, kr) = Text23.Text + "^" + Str(ColorTranslator.ToOle(Text23.BackColor))
            st14(29, kr) = Str(qrkv)
            st14(30, kr) = Str(qrkn)
            st14(31, kr) = Str(qrkp)
            st14(32, kr) = Str(qrdv)
            st14(33, kr) = Str(qrdn)
            st14(42, kr) = Str(ktipr1)
            ktipr = ktipr1
            If ktr = 0 Then Ch3.Checked = False Else Ch3.Checked = True
            If ktrop(0) = 0 Then Ch4.Checked = False Else Ch4.Checked = True
            ' A result text containing the phrase for "could not be selected" marks a failed
            ' selection, and Text5 is painted red.
            If InStr(Text5.Text, "не удалось подобрать") > 0 Then Text5.BackColor = Color.Red
        Else

            kol = 0
            For kr = 6 To 12
                ' kol takes the largest row count among the seven grids so one set of arrays fits
                ' every grid sorted below.
                If (formq.MS1(kr).Rows > kol) Then kol = formq.MS1(kr).Rows
            Next
            ReDim styi(kol), strxi(kol), stwi(kol)
            For kr = 6 To 12
                formq.ComboBox1.Items.Clear()
                For i = 1 To formq.MS1(kr).Rows - 2
                    formq.MS1(kr).Row = i
                    formq.MS1(kr).Col = 1
                    styi(i) = formq.MS1(kr).Text
                    formq.MS1(kr).Col = 2
                    strxi(i) = formq.MS1(kr).Text
                    formq.MS1(kr).Col = 3
                    stwi(i) = formq.MS1(kr).Text
                    formq.ComboBox1.Items.Add(Format$(Val(strxi(i)), "00000000.000000") + " " + Format(i, "000000"))
                Next
                For i = 0 To formq.ComboBox1.Items.Count - 1
                    kdrop = Val(VB.Right(formq.ComboBox1.Items.Item(i).ToString, 6))
                    formq.MS1(kr).Row = i + 1
                    formq.MS1(kr).Col = 1
                    formq.MS1(kr).Text = styi(kdrop)
                    formq.MS1(kr).Col = 2
                    formq.MS1(kr).Text = strxi(kdrop)
                    formq.MS1(kr).Col = 3
                    formq.MS1(kr).Text = stwi(kdrop)
                Next
            Next

            qrmmaxcrc3_ = 0
            ' kl remembers the visible grid; if several are visible the later test wins (MS6 over
            ' MS5 over MS4 over MS1), and if none is, kl stays 0 and no grid is reshown at the
            ' end.
            If MS1.Visible = True Then kl = 1
            If MS4.Visible = True Then kl = 4
            If MS5.Visible = True Then kl = 5
            If MS6.Visible = True Then kl = 6
            If Not Ch3.Checked Then ktr = 0 Else ktr = 1
            If Not Ch4.Checked Then ktrop(0) = 0 Else ktrop(0) = 1

            ' Copies of the four pictures are parked in formt so the pictures shown before the
            ' batch can be cloned back after the loop, whatever the runs draw in between.
            formt.p2.Image = p2.Image.Clone
            formt.p3.Image = p3.Image.Clone
            formt.p4.Image = p4.Image.Clone
            formt.p5.Image = p5.Image.Clone

            Ch4.Checked = False
            Ch3.Checked = True
            ' With Option Strict Off each button's Checked value is kept as the string "True" or
            ' "False" and converted back to Boolean when the buttons are restored.
            str1 = _Toolbar3_Button1.Checked
            str2 = _Toolbar3_Button2.Checked
            spo = _Toolbar3_Button4.Checked
            sjt = _Toolbar3_Button5.Checked
            str6 = _Toolbar3_Button6.Checked
            chist()

            ' A kot of 1 is cleared for the batch and remembered in kotp, so it is set again only
            ' for the run of the position that was selected (ksel).
            If kot = 1 Then kot = 0 : kotp = 1 Else kotp = 0
            For kr = 6 To 12
                Option7(kr).Visible = False
                ' ksel ends as the last checked option among 6 to 12, or stays 0 if none is
                ' checked, in which case no option is re-checked at the end and kot is never set
                ' again.
                If Option7(kr).Checked Then ksel = kr
            Next
            iop7 = 1
            For kr = 6 To 12
                ' iop9 holds the position being calculated and iop10 is 0 only across the line
                ' that checks Option7(kr); both are reset to 0 after the loop.
                iop9 = kr
                If Option7(kr).Enabled = True Then
                    iop10 = 0
                    Option7(kr).Checked = True
                End If
                If kr = 6 Then Label13(1).Text = "[ Левая консоль ]" : Label13(1).Refresh()
                If kr = 12 Then Label13(1).Text = "[ Правая консоль ]" : Label13(1).Refresh()
                If kr > 6 And kr < 12 Then Label13(1).Text = "[ Пролет " + Str(kr - 6) + " ]" : Label13(1).Refresh()
                iop10 = 1
                ' Cantilevers 6 and 12 are skipped when their st12 row 2 value is 0 or their
                ' Check2 box (2 for left, 3 for right) is ticked, and a disabled position is
                ' skipped too; skipped positions keep their earlier st14 column, and
                ' _Label3_34_Click applies the same tests.
                If kr = 6 And ((Val(st12(2, kr)) = 0) Or Check2(2).Checked = True) Then GoTo met11
                If kr = 12 And ((Val(st12(2, kr)) = 0) Or Check2(3).Checked = True) Then GoTo met11
                If Option7(kr).Enabled = False Then GoTo met11
                ' qrmaxi row kr columns 1, 2 and 5 to 20 are copied into the shared globals;
                ' zapohh writes columns 5 to 20 back from the same globals.
                qrmax1 = qrmaxi(kr, 1)
                qrmax2 = qrmaxi(kr, 2)
                qrmaxv1 = qrmaxi(kr, 5)
                qrmaxn1 = qrmaxi(kr, 6)
                qrmaxv2 = qrmaxi(kr, 7)
                qrmaxn2 = qrmaxi(kr, 8)
                qrmaxvh1 = qrmaxi(kr, 9)
                qrmaxnh1 = qrmaxi(kr, 10)
                qrmaxvh2 = qrmaxi(kr, 11)
                qrmaxnh2 = qrmaxi(kr, 12)
                qrmaxvhh1 = qrmaxi(kr, 13)
                qrmaxnhh1 = qrmaxi(kr, 14)
                qrmaxvhh2 = qrmaxi(kr, 15)
                qrmaxnhh2 = qrmaxi(kr, 16)
                qrmaxvhhh1 = qrmaxi(kr, 17)
                qrmaxnhhh1 = qrmaxi(kr, 18)
                qrmaxvhhh2 = qrmaxi(kr, 19)
                qrmaxnhhh2 = qrmaxi(kr, 20)

                qrmmax1 = qrmmaxi(kr, 1)
                qrmmax2 = qrmmaxi(kr, 2)
                qrmmax3 = qrmmaxi(kr, 3)
                qrmmax4 = qrmmaxi(kr, 4)
                qrmmaxcrc1 = qrmmaxi(kr, 5)
                qrmmaxcrc2 = qrmmaxi(kr, 6)
                qrmmaxcrc1_ = qrmmaxi(kr, 11)
                qrmmaxcrc2_ = qrmmaxi(kr, 12)
                ' Each crc value becomes the size of the difference between columns 11/12 and 5/6,
                ' e.g. column 5 = 3 and column 11 = 7 give qrmmaxcrc1 = 4; a zero difference gives
                ' 0.
                If qrmmaxcrc1_ - qrmmaxcrc1 = 0 Then qrmmaxcrc1 = 0 Else qrmmaxcrc1 = Math.Abs(qrmmaxcrc1_ - qrmmaxcrc1)
                If qrmmaxcrc2_ - qrmmaxcrc2 = 0 Then qrmmaxcrc2 = 0 Else qrmmaxcrc2 = Math.Abs(qrmmaxcrc2_ - qrmmaxcrc2)

                qmaxleftall = qrmmaxi(kr, 7)
                qmaxrightall = qrmmaxi(kr, 8)
                qmaxleft = qrmmaxi(kr, 9)
                qmaxright = qrmmaxi(kr, 10)

                ' These differences keep their sign: columns 7 = 10 and 9 = 4 give qmaxleft = 6,
                ' while 4 and 10 would give -6.
                If qmaxleftall - qmaxleft = 0 Then qmaxleft = 0 Else qmaxleft = qmaxleftall - qmaxleft
                If qmaxrightall - qmaxright = 0 Then qmaxright = 0 Else qmaxright = qmaxrightall - qmaxright

                ' ms_tr is called with itrans_ms set to the current position; the same pair is
                ' used after the loop with ksel.
                itrans_ms = kr
                ms_tr()

                ' ijjdd is 1 exactly while Toolbar3 buttons are being set; all five buttons are
                ' cleared first, so only those set below stay checked for this run.
                ijjdd = 1
                CType(Toolbar3.Items(1), ToolStripButton).Checked = False
                CType(Toolbar3.Items(2), ToolStripButton).Checked = False
                CType(Toolbar3.Items(4), ToolStripButton).Checked = False
                CType(Toolbar3.Items(5), ToolStripButton).Checked = False
                CType(Toolbar3.Items(6), ToolStripButton).Checked = False
                ijjdd = 0
                ' Cantilevers always run with buttons 2 and 6; spans use the user's saved states
                ' when Combo6 index is 0, otherwise buttons 1 and 4.
                If kr = 6 Or kr = 12 Then
                    ijjdd = 1
                    CType(Toolbar3.Items(2), ToolStripButton).Checked = True
                    CType(Toolbar3.Items(6), ToolStripButton).Checked = True
                    ijjdd = 0
                Else
                    ijjdd = 1
                    If Combo6.SelectedIndex = 0 Then
                        CType(Toolbar3.Items(1), ToolStripButton).Checked = str1
                        CType(Toolbar3.Items(2), ToolStripButton).Checked = str2
                        CType(Toolbar3.Items(4), ToolStripButton).Checked = spo
                        CType(Toolbar3.Items(5), ToolStripButton).Checked = sjt
                        CType(Toolbar3.Items(6), ToolStripButton).Checked = str6
                    Else
                        CType(Toolbar3.Items(1), ToolStripButton).Checked = True
                        CType(Toolbar3.Items(4), ToolStripButton).Checked = True
                    End If
                    ijjdd = 0
                End If

                kotc = 0
                ' Only the selected position gets kot = 1; for it the Form3.R1 text, sprogib and
                ' qrmmaxcrc3 are captured after cmd1_Click so they can be restored once all runs
                ' are done.
                If kotp = 1 And ksel = kr Then
                    kot = 1
                    kotc = 1
                End If
                imntop = 1
                ktipr1 = 0
                cmd1_Click()
                imntop = 0

                If kotc = 1 Then
                    sr1 = Form3.R1.Text
                    sprog = sprogib
                    qrmmaxcrc3_ = qrmmaxcrc3
                End If
                ' kot is cleared before Command5, Command3 and the next position, so it holds for
                ' at most one cmd1_Click.
                kot = 0
                Command5_Click(Command5, New System.EventArgs())
                Command3_Click(Command3, New System.EventArgs())
                ' Outputs of this position go into column kr of st14; row 42 takes ktipr1 as the
                ' run left it, since it was set to 0 just before.
                st14(8, kr) = Str(kchs)
                st14(9, kr) = Str(kchr)
                st14(10, kr) = Str(kchp)
                st14(34, kr) = Str(qrshn1)
                st14(35, kr) = Str(qrshv1)
                st14(12, kr) = sra1
                st14(13, kr) = sra2
                st14(14, kr) = sra3
                st14(15, kr) = ssj1
                st14(16, kr) = ssj2
                st14(17, kr) = ssj3
                st14(18, kr) = spo1
                st14(19, kr) = spo2
                st14(20, kr) = spo3
                st14(40, kr) = Text5.Text
                st14(41, kr) = Str(ColorTranslator.ToOle(Text5.BackColor))
                st14(21, kr) = Text8(1).Text + "^" + Str(ColorTranslator.ToOle(Text8(1).BackColor))
                st14(22, kr) = Text8(0).Text + "^" + Str(ColorTranslator.ToOle(Text8(0).BackColor))
                st14(23, kr) = Text8(3).Text + "^" + Str(ColorTranslator.ToOle(Text8(3).BackColor))
                st14(24, kr) = Text8(2).Text + "^" + Str(ColorTranslator.ToOle(Text8(2).BackColor))
                st14(25, kr) = Text8(4).Text + "^" + Str(ColorTranslator.ToOle(Text8(4).BackColor))
                st14(26, kr) = Text25.Text + "^" + Str(ColorTranslator.ToOle(Text25.BackColor))
                st14(27, kr) = Text24.Text + "^" + Str(ColorTranslator.ToOle(Text24.BackColor))
                st14(28, kr) = Text23.Text + "^" + Str(ColorTranslator.ToOle(Text23.BackColor))
                st14(29, kr) = Str(qrkv)
                st14(30, kr) = Str(qrkn)
                st14(31, kr) = Str(qrkp)
                st14(32, kr) = Str(qrdv)
                st14(33, kr) = Str(qrdn)
                st14(42, kr) = Str(ktipr1)

met11:
            Next



            iop7 = 0
            iop9 = 0
            iop10 = 0
            ' sr1 is Nothing unless the selected position was calculated with kot, so Form3.R1,
            ' sprogib and ms_tr for ksel are restored only then.
            If kotp = 1 And sr1 IsNot Nothing Then
                Form3.R1.Text = sr1
                sr1 = ""
                sprogib = sprog
                sprog = ""
                itrans_ms = ksel
                ms_tr()
            End If

            ' ich34 is 1 only while Ch3 and Ch4 get their saved states back.
            ich34 = 1
            If ktr = 0 Then Ch3.Checked = False Else Ch3.Checked = True
            If ktrop(0) = 0 Then Ch4.Checked = False Else Ch4.Checked = True
            ich34 = 0
            For kr = 6 To 12
                Option7(kr).Visible = True

                If ksel = kr Then Option7(kr).Checked = True
            Next
            ' Pictures are cleared and replaced by clones of the copies parked in formt, so formt
            ' keeps its own images.
            p2.Image = Nothing
            p3.Image = Nothing
            p4.Image = Nothing
            p5.Image = Nothing
            p2.Image = formt.p2.Image.Clone
            p3.Image = formt.p3.Image.Clone
            p4.Image = formt.p4.Image.Clone
            p5.Image = formt.p5.Image.Clone

            ' The grid visible at the start is shown again only when kpod is 0.
            If kpod = 0 And kl = 1 Then MS1.Visible = True
            If kpod = 0 And kl = 4 Then MS4.Visible = True
            If kpod = 0 And kl = 5 Then MS5.Visible = True
            If kpod = 0 And kl = 6 Then MS6.Visible = True
            ijjdd = 1
            CType(Toolbar3.Items(1), ToolStripButton).Checked = str1
            CType(Toolbar3.Items(2), ToolStripButton).Checked = str2
            CType(Toolbar3.Items(4), ToolStripButton).Checked = spo
            CType(Toolbar3.Items(5), ToolStripButton).Checked = sjt
            CType(Toolbar3.Items(6), ToolStripButton).Checked = str6
            ijjdd = 0
            ' qrmmaxcrc3 gets back the value captured for the selected position, unless that value
            ' was 0 or no such run took place.
            If qrmmaxcrc3_ <> 0 Then qrmmaxcrc3 = qrmmaxcrc3_
            ' Ends the batch by filling kifa from the new st14 columns and showing it.
            _Label3_34_Click(_Label3_34, New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' "Кф.и.": shows the utilisation factors of every span in kifa. st14 rows 21 to 28 of span kr
    ''' ("text^OLE colour", stored above) go to kifa.Text8((kr - 6) * 8 + 1 .. 8); spans that are not
    ''' calculated keep kifa's "---".
    ''' </summary>
    Private Sub _Label3_34_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Label3_34.Click
        Dim kr, j, iii As Short
        For kr = 6 To 12
            If Option7(kr).Enabled = False Then GoTo met1
            If kr = 6 And ((Val(st12(2, kr)) = 0) Or Check2(2).Checked = True) Then GoTo met1
            If kr = 12 And ((Val(st12(2, kr)) = 0) Or Check2(3).Checked = True) Then GoTo met1
            For j = 1 To 8
                ' Example: "0.85^255" gives iii = 5, so the text is "0.85" and the colour comes
                ' from the 3 characters after the caret, "255"; an entry with no caret leaves that
                ' kifa box as it was.
                iii = InStr(1, st14(20 + j, kr), "^")
                If iii > 0 Then
                    ' The left cantilever uses boxes 1 to 8, span 1 (kr = 7) boxes 9 to 16, and
                    ' the right cantilever boxes 49 to 56.
                    kifa.Text8((kr - 6) * 8 + j).Text = VB.Left(st14(20 + j, kr), iii - 1)
                    kifa.Text8((kr - 6) * 8 + j).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(20 + j, kr), Len(st14(20 + j, kr)) - iii)))
                End If
            Next j
met1:
        Next kr
        kifa.Show()
    End Sub




    ''' <summary>
    ''' Writes the sixteen maximum values held in globals back into columns 5 to 20 of qrmaxi row
    ''' itrpro, mirroring the copy made before each batch run; columns 1 and 2 are not written.
    ''' </summary>
    Private Sub zapohh()
        qrmaxi(itrpro, 5) = qrmaxv1
        qrmaxi(itrpro, 6) = qrmaxn1
        qrmaxi(itrpro, 7) = qrmaxv2
        qrmaxi(itrpro, 8) = qrmaxn2
        qrmaxi(itrpro, 9) = qrmaxvh1
        qrmaxi(itrpro, 10) = qrmaxnh1
        qrmaxi(itrpro, 11) = qrmaxvh2
        qrmaxi(itrpro, 12) = qrmaxnh2
        qrmaxi(itrpro, 13) = qrmaxvhh1
        qrmaxi(itrpro, 14) = qrmaxnhh1
        qrmaxi(itrpro, 15) = qrmaxvhh2
        qrmaxi(itrpro, 16) = qrmaxnhh2
        qrmaxi(itrpro, 17) = qrmaxvhhh1
        qrmaxi(itrpro, 18) = qrmaxnhhh1
        qrmaxi(itrpro, 19) = qrmaxvhhh2
        qrmaxi(itrpro, 20) = qrmaxnhhh2
    End Sub
    Private Sub ksdhf()
        ' Frame15 is shown only when kpod is 0, but it is moved and the fields below are hidden
        ' either way.
        If kpod = 0 Then Frame15.Visible = True
        Text1(27).Visible = False
        Text1(16).Visible = False
        Text1(26).Visible = False
        Text1(28).Visible = False
        Text5.Height = 171
        Text5.Refresh()
        Label3(10).Visible = False
        Label3(28).Visible = False
        Text1(17).Visible = False
        Text1(28).Visible = False
        Op6(0).Visible = False
        Op6(1).Visible = False
        Frame15.Top = 190
        Frame15.Refresh()
        Pb2.Value = 1
        ' And binds tighter than Or, so the short count applies when buttons 6 and 2 are both
        ' checked, or when option 6 or 12 is selected; with MS1.Rows = 12 and MS6.Rows = 7 it
        ' gives 20 + 8 + 10 = 38, the other count 40 + 11 + 20 = 71.
        If _Toolbar3_Button6.Checked = True And _Toolbar3_Button2.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True Then
            Pb2.Maximum = (MS1.Rows - 2) * 2 + 4 + 4 + (MS6.Rows - 2) * 2
        Else : Pb2.Maximum = (MS1.Rows - 2) * 4 + 11 + (MS6.Rows - 2) * 4
        End If
        Pb2.Minimum = 1
    End Sub
    ''' <summary>
    ''' After obmen, exchanges qrdv with qrdn, qrkv with qrkn and qrshv1 with qrshn1 through the
    ''' shared variable q, which ends holding the old qrshv1.
    ''' </summary>
    Private Sub uwuye()
        obmen()
        q = qrdv
        qrdv = qrdn
        qrdn = q
        q = qrkv
        qrkv = qrkn
        qrkn = q
        q = qrshv1
        qrshv1 = qrshn1
        qrshn1 = q
        ' These tests see qrkn after the swap, that is the old qrkv: if it is 0, qrx is kept in
        ' qrx10 and ktipr becomes 2; otherwise qrx is set to 0 and ktipr is left unchanged.
        If qrkn = 0 Then qrx10 = qrx Else qrx = 0
        If qrkn = 0 Then ktipr = 2
    End Sub

End Class
End Namespace
