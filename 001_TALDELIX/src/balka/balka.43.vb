' Runs a calculation over each beam section (indices 6 to 12, shown as left console, spans and
' right console) and stores each section's results in column k of st14. rasch_prolet_Click sorts
' each section's three-column grid by its second column, then calls cmd1_Click, Command5_Click and
' Command3_Click for each section. Flags shared with those handlers (iop7, imntop, ijjdd, ich34,
' iop9, iop10) are set around the calls, and the check boxes, toolbar, images and visible grid are
' saved first and restored afterwards. zapohh writes section maxima back to qrmaxi, ksdhf sets up
' the progress panel, and uwuye swaps paired values.
Option Strict Off
Option Explicit On

Imports System.Math

Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has two modes. With ikons = 0 it computes only the current grid and stores the result in
    ''' column 7. Otherwise it loops over sections 6 to 12 and restores the user's UI state at the
    ''' end.
    ''' </summary>
    Private Sub rasch_prolet_Click(sender As System.Object, e As System.EventArgs) Handles rasch_prolet.Click

        Dim ixi, chsta, chstd, kvn, l1g, l3g As Short

        ' iop7 is set to 1 while this routine drives cmd1_Click, so a click that arrives during a
        ' run returns at once.
        If iop7 = 1 Then
            Exit Sub
        End If

        qmpre = 0
        

        ch3jk()

        Dim I, j, k, b As Short
        Dim vsh1() As String
        Dim nlin() As String
        Dim clin() As String
        Dim qrm, qrm2 As String
        Dim qrm3, qrm4, qrm5 As String
        Dim qrm6, qrm7 As String
        ' The arrays are sized to the row count, so row indices 1 to Rows-2 fit.
        If ikons = 0 Then
            ixi = 0
            ixi = MS1.Rows
            ReDim nlin(ixi)
            ReDim clin(ixi)
            ReDim vsh1(ixi)

            ' The sort works through ComboBox1. Each row becomes a key: its column-2 value padded
            ' as "00000000.000000", a space, then its six-digit row number. The grid is then
            ' rewritten in the list's order, using the row number recovered from the key.
            k = 6
            Do
                formq.ComboBox1.Items.Clear()
                For j = 1 To MS1.Rows - 2
                    MS1.Row = j : MS1.Col = 1 : nlin(j) = MS1.Text
                    MS1.Col = 2 : clin(j) = MS1.Text
                    MS1.Col = 3 : vsh1(j) = MS1.Text
                    ' Example: row 3 with a column-2 value of 2.5 gives the key "00000002.500000
                    ' 000003".
                    formq.ComboBox1.Items.Add(Format(Val(clin(j)), "00000000.000000") & " " & Format(j, "000000"))
                Next
                For j = 0 To formq.ComboBox1.Items.Count - 1
                    ' The last six characters of "00000002.500000 000003" are "000003", so i = 3
                    ' and row 3's three cells are copied to grid row j+1.
                    i = Val(Strings.Right(formq.ComboBox1.Items.Item(j).ToString, 6))
                    MS1.Row = j + 1
                    MS1.Col = 1 : MS1.Text = nlin(i)
                    MS1.Col = 2 : MS1.Text = clin(i)
                    MS1.Col = 3 : MS1.Text = vsh1(i)
                Next
                k = k + 1
            Loop Until k > 12
            ' The user's Ch3 and Ch4 states are saved here because the calculation forces Ch3 on
            ' and Ch4 off. They are put back after the results are stored.
            If Not Ch3.Checked Then : chsta = 0 : Else : chsta = 1 : End If
            If Not Ch4.Checked Then : chstd = 0 : Else : chstd = 1 : End If
            Option7(7).Checked = True : Ch4.Checked = False : Ch3.Checked = True : iop7 = 1
            ' imntop = 1 marks the cmd1_Click call as coming from this routine. iop7 is cleared
            ' afterwards so the button works again.
            Label13(1).Text = "[ - ]" : ktipr1 = 0 : imntop = 1 : cmd1_Click() : imntop = 0 : iop7 = 0
            k = 7
            ' Each output is saved as text in st14(row, 7): counts and widths at rows 8–10 and
            ' 34–35, the sra/ssj/spo strings at rows 12–20, and qrk/qrd at rows 29–33.
            st14(8, k) = Str(kchs) : st14(9, k) = Str(kchr) : st14(10, k) = Str(kchp) : st14(34, k) = Str(qrshn1) : st14(35, k) = Str(qrshv1)
            st14(12, k) = sra1 : st14(13, k) = sra2 : st14(14, k) = sra3 : st14(15, k) = ssj1 : st14(16, k) = ssj2 : st14(17, k) = ssj3 : st14(18, k) = spo1 : st14(19, k) = spo2 : st14(20, k) = spo3
            st14(40, k) = Text5.Text : st14(41, k) = Str(ColorTranslator.ToOle(Text5.BackColor))
            ' Text boxes are stored as "text^color". The color is the OLE integer from
            ' ColorTranslator.ToOle, so the highlight can be restored along with the value.
            st14(21, k) = Text8(1).Text & "^" & Str(ColorTranslator.ToOle(Text8(1).BackColor)) : st14(22, k) = Text8(0).Text & "^" & Str(ColorTranslator.ToOle(Text8(0).BackColor))
            st14(23, k) = Text8(3).Text & "^" & Str(ColorTranslator.ToOle(Text8(3).BackColor)) : st14(24, k) = Text8(2).Text & "^" & Str(ColorTranslator.ToOle(Text8(2).BackColor))
            st14(25, k) = Text8(4).Text & "^" & Str(ColorTranslator.ToOle(Text8(4).BackColor))
            st14(26, k) = Text25.Text & "^" & Str(ColorTranslator.ToOle(Text25.BackColor))
            st14(27, k) = Text24.Text & "^" & Str(ColorTranslator.ToOle(Text24.BackColor))
            st14(28, k) = Text23.Text & "^" & Str(ColorTranslator.ToOle(Text23.BackColor))

            st14(29, k) = Str(qrkv) : st14(30, k) = Str(qrkn) : st14(31, k) = Str(qrkp)
            st14(32, k) = Str(qrdv) : st14(33, k) = Str(qrdn)
            st14(42, k) = Str(ktipr1)
            ktipr = ktipr1
            If chsta = 0 Then : Ch3.Checked = False : Else : Ch3.Checked = True : End If
            If chstd = 0 Then : Ch4.Checked = False : Else : Ch4.Checked = True : End If
            ' If the result text contains the selection-failure message, it is painted red. This
            ' happens after the check boxes are restored, so their handlers cannot repaint it.
            If InStr(Text5.Text, "не удалось подобрать") > 0 Then : Text5.BackColor = Drawing.Color.Red : End If

        Else ' если все консоли включены
            i = 0
            ' The arrays are sized to the largest row count among formq.MS1(6..12), so the single
            ' set of buffers fits every section grid.
            For j = 6 To 12
                If formq.MS1(j).Rows > i Then
                    i = formq.MS1(j).Rows
                End If
            Next j
            ReDim nlin(i) : ReDim clin(i) : ReDim vsh1(i)
            k = 6
            Do
                formq.ComboBox1.Items.Clear()
                For j = 1 To formq.MS1(k).Rows - 2
                    formq.MS1(k).Row = j : formq.MS1(k).Col = 1 : nlin(j) = formq.MS1(k).Text
                    formq.MS1(k).Col = 2 : clin(j) = formq.MS1(k).Text
                    formq.MS1(k).Col = 3 : vsh1(j) = formq.MS1(k).Text
                    formq.ComboBox1.Items.Add(Format(Val(clin(j)), "00000000.000000") & " " & Format(j, "000000"))
                Next j
                For j = 0 To formq.ComboBox1.Items.Count - 1
                    i = Val(Strings.Right(formq.ComboBox1.Items.Item(j).ToString, 6))
                    formq.MS1(k).Row = j + 1
                    formq.MS1(k).Col = 1 : formq.MS1(k).Text = nlin(i)
                    formq.MS1(k).Col = 2 : formq.MS1(k).Text = clin(i)
                    formq.MS1(k).Col = 3 : formq.MS1(k).Text = vsh1(i)
                Next
                k = k + 1
            Loop Until k > 12
            qrmmaxcrc3_ = 0
            ' l1g records which of MS1, MS4, MS5 or MS6 is visible; the last visible one in this
            ' order wins. That grid is shown again at the end.
            If MS1.Visible Then : l1g = 1 : End If
            If MS4.Visible Then : l1g = 4 : End If
            If MS5.Visible Then : l1g = 5 : End If
            If MS6.Visible Then : l1g = 6 : End If
            If Not Ch3.Checked Then : chsta = 0 : Else : chsta = 1 : End If
            If Not Ch4.Checked Then : chstd = 0 : Else : chstd = 1 : End If
            ' The four pictures are cloned into formt before the loop, because each section's
            ' calculation redraws them.
            formt.p2.Image = p2.Image.Clone : formt.p3.Image = p3.Image.Clone : formt.p4.Image = p4.Image.Clone : formt.p5.Image = p5.Image.Clone
            Ch4.Checked = False : Ch3.Checked = True
            ' The toolbar states are kept as strings ("True"/"False") under Option Strict Off.
            ' They convert back to Boolean when assigned to Checked again.
            qrm = _Toolbar3_Button1.Checked
            qrm2 = _Toolbar3_Button2.Checked
            qrm3 = _Toolbar3_Button4.Checked
            qrm4 = _Toolbar3_Button5.Checked
            qrm5 = _Toolbar3_Button6.Checked
            chist()
            ' kvn remembers whether kot was set. kot is cleared so that only the originally
            ' selected section gets kot = 1 during its own calculation.
            If kot = 1 Then : kot = 0 : kvn = 1 : Else : kvn = 0 : End If
            k = 6
            Do
                Option7(k).Visible = False
                ' The section buttons are hidden during the run, and l3g records the one the user
                ' had checked so it can be reselected afterwards.
                If Option7(k).Checked Then : l3g = k : End If
                k = k + 1
            Loop Until k > 12


            iop7 = 1 '27.02.2016
            k = 6
            Do
                iop9 = k
                ' Checking Option7(k) switches the form to section k. iop10 is 0 during that
                ' switch and 1 after it.
                If Option7(k).Enabled = True Then : iop10 = 0
                    Option7(k).Checked = True
                End If
                If k = 6 Then : Label13(1).Text = "[ Левая консоль ]"
                    Label13(1).Refresh()
                End If
                If k = 12 Then : Label13(1).Text = "[ Правая консоль ]"
                    Label13(1).Refresh()
                End If
                If k > 6 And k < 12 Then : Label13(1).Text = "[ Пролет " & Str(k - 6) & " ]"
                    Label13(1).Refresh()
                End If
                iop10 = 1
                ' A console (k = 6 or 12) is skipped when its st12 length value is zero or its
                ' Check2 box is ticked. Any section whose button is disabled is also skipped.
                ' Skipping jumps straight to fin, so st14 keeps its old values for that section.
                If (k = 6 And (Val(st12(2, k)) = 0 Or Check2(2).Checked = True)) OrElse (k = 12 And (Val(st12(2, k)) = 0 Or Check2(3).Checked = True)) OrElse
        Option7(k).Enabled = False Then : GoTo fin
                End If

                qrmax1 = qrmaxi(k, 1) : qrmax2 = qrmaxi(k, 2) : qrmaxv1 = qrmaxi(k, 5) : qrmaxn1 = qrmaxi(k, 6) : qrmaxv2 = qrmaxi(k, 7) : qrmaxn2 = qrmaxi(k, 8) : qrmaxvh1 = qrmaxi(k, 9) : qrmaxnh1 = qrmaxi(k, 10) : qrmaxvh2 = qrmaxi(k, 11) : qrmaxnh2 = qrmaxi(k, 12) : qrmaxvhh1 = qrmaxi(k, 13) : qrmaxnhh1 = qrmaxi(k, 14) : qrmaxvhh2 = qrmaxi(k, 15) : qrmaxnhh2 = qrmaxi(k, 16) : qrmaxvhhh1 = qrmaxi(k, 17) : qrmaxnhhh1 = qrmaxi(k, 18) : qrmaxvhhh2 = qrmaxi(k, 19) : qrmaxnhhh2 = qrmaxi(k, 20)
                qrmmax1 = qrmmaxi(k, 1) : qrmmax2 = qrmmaxi(k, 2) : qrmmax3 = qrmmaxi(k, 3) : qrmmax4 = qrmmaxi(k, 4) : qrmmaxcrc1 = qrmmaxi(k, 5) : qrmmaxcrc2 = qrmmaxi(k, 6) : qrmmaxcrc1_ = qrmmaxi(k, 11) : qrmmaxcrc2_ = qrmmaxi(k, 12)
                ' Only the difference between qrmaxi columns 11 and 5 (and 12 and 6) is kept, as
                ' an absolute value. Equal values give 0.
                If qrmmaxcrc1_ - qrmmaxcrc1 = 0 Then : qrmmaxcrc1 = 0 : Else : qrmmaxcrc1 = Abs(qrmmaxcrc1_ - qrmmaxcrc1) : End If
                If qrmmaxcrc2_ - qrmmaxcrc2 = 0 Then : qrmmaxcrc2 = 0 : Else : qrmmaxcrc2 = Abs(qrmmaxcrc2_ - qrmmaxcrc2) : End If

                qmaxleftall = qrmmaxi(k, 7) : qmaxrightall = qrmmaxi(k, 8) : qmaxleft = qrmmaxi(k, 9) : qmaxright = qrmmaxi(k, 10)
                ' qmaxleft becomes column 7 minus column 9. For example, 40 and 25 give 15, and
                ' equal columns give 0. Unlike the lines above, the sign is kept.
                If qmaxleftall - qmaxleft = 0 Then : qmaxleft = 0 : Else : qmaxleft = qmaxleftall - qmaxleft : End If
                If qmaxrightall - qmaxright = 0 Then : qmaxright = 0 : Else : qmaxright = qmaxrightall - qmaxright : End If
                ' ms_tr uses itrans_ms to load section k's data before the calculation.
                itrans_ms = k
                ms_tr()

                ' ijjdd = 1 is held while the toolbar buttons are changed by code and cleared
                ' after each block.
                ijjdd = 1
                CType(Toolbar3.Items(1), ToolStripButton).Checked = False
                CType(Toolbar3.Items(2), ToolStripButton).Checked = False
                CType(Toolbar3.Items(4), ToolStripButton).Checked = False
                CType(Toolbar3.Items(5), ToolStripButton).Checked = False
                CType(Toolbar3.Items(6), ToolStripButton).Checked = False
                ijjdd = 0

                ' Consoles always use buttons 2 and 6. A span uses the user's saved choices when
                ' Combo6 index 0 is selected, and buttons 1 and 4 otherwise.
                If k = 6 Or k = 12 Then
                    ijjdd = 1
                    CType(Toolbar3.Items(2), ToolStripButton).Checked = True : CType(Toolbar3.Items(6), ToolStripButton).Checked = True
                    ijjdd = 0
                Else
                    ijjdd = 1
                    If Combo6.SelectedIndex = 0 Then
                        CType(Toolbar3.Items(1), ToolStripButton).Checked = qrm
                        CType(Toolbar3.Items(2), ToolStripButton).Checked = qrm2
                        CType(Toolbar3.Items(4), ToolStripButton).Checked = qrm3
                        CType(Toolbar3.Items(5), ToolStripButton).Checked = qrm4
                        CType(Toolbar3.Items(6), ToolStripButton).Checked = qrm5
                    Else
                        CType(Toolbar3.Items(1), ToolStripButton).Checked = True
                        CType(Toolbar3.Items(4), ToolStripButton).Checked = True
                    End If
                    ijjdd = 0
                End If

                b = 0
                ' b marks the originally selected section, so only that run sees kot = 1 and has
                ' its R1 text, sprogib and qrmmaxcrc3 captured.
                If kvn = 1 And l3g = k Then : kot = 1 : b = 1 : End If
                imntop = 1 : ktipr1 = 0
                cmd1_Click()
                imntop = 0

                If b = 1 Then
                    qrm6 = Form3.R1.Text : qrm7 = sprogib : qrmmaxcrc3_ = qrmmaxcrc3
                End If
                kot = 0
                ' Command5 and Command3 run after cmd1_Click and before the results are read. The
                ' values copied into st14 below are the ones they leave.
                Command5_Click(Me.Command5, New System.EventArgs()) : Command3_Click(Me.Command3, New System.EventArgs())
                st14(8, k) = Str(kchs) : st14(9, k) = Str(kchr) : st14(10, k) = Str(kchp) : st14(34, k) = Str(qrshn1) : st14(35, k) = Str(qrshv1)
                st14(12, k) = sra1 : st14(13, k) = sra2 : st14(14, k) = sra3 : st14(15, k) = ssj1 : st14(16, k) = ssj2 : st14(17, k) = ssj3 : st14(18, k) = spo1 : st14(19, k) = spo2 : st14(20, k) = spo3
                st14(40, k) = Text5.Text : st14(41, k) = Str(ColorTranslator.ToOle(Text5.BackColor))
                st14(21, k) = Text8(1).Text & "^" & Str(ColorTranslator.ToOle(Text8(1).BackColor)) : st14(22, k) = Text8(0).Text & "^" & Str(ColorTranslator.ToOle(Text8(0).BackColor))
                st14(23, k) = Text8(3).Text & "^" & Str(ColorTranslator.ToOle(Text8(3).BackColor)) : st14(24, k) = Text8(2).Text & "^" & Str(ColorTranslator.ToOle(Text8(2).BackColor))
                st14(25, k) = Text8(4).Text & "^" & Str(ColorTranslator.ToOle(Text8(4).BackColor))
                st14(26, k) = Text25.Text & "^" & Str(ColorTranslator.ToOle(Text25.BackColor))
                st14(27, k) = Text24.Text & "^" & Str(ColorTranslator.ToOle(Text24.BackColor))
                st14(28, k) = Text23.Text & "^" & Str(ColorTranslator.ToOle(Text23.BackColor))

                st14(29, k) = Str(qrkv) : st14(30, k) = Str(qrkn) : st14(31, k) = Str(qrkp)
                st14(32, k) = Str(qrdv) : st14(33, k) = Str(qrdn)
                st14(42, k) = Str(ktipr1)
' Skipped sections arrive here, so the loop counter advances on both paths.
fin:
                k = k + 1
            Loop Until k > 12
            iop7 = 0 : iop9 = 0 : iop10 = 0
            ' If kot had been set, the saved R1 text and sprogib of the original section are put
            ' back, and ms_tr reloads section l3g.
            If kvn = 1 Then : Form3.R1.Text = qrm6 : qrm6 = "" : sprogib = qrm7 : qrm7 = "" : itrans_ms = l3g
                ms_tr()
            End If

            ' ich34 = 1 is held while Ch3 and Ch4 are restored.
            ich34 = 1 'на 16.05.17
            If chsta = 0 Then : Ch3.Checked = False : Else : Ch3.Checked = True : End If
            If chstd = 0 Then : Ch4.Checked = False : Else : Ch4.Checked = True : End If
            ich34 = 0
            k = 6
            Do
                Option7(k).Visible = True
                If l3g = k Then : Option7(k).Checked = True : End If
                k = k + 1
            Loop Until k > 12
            ' The images are cleared and then replaced with clones of the copies made before the
            ' loop.
            p2.Image = Nothing : p3.Image = Nothing : p4.Image = Nothing : p5.Image = Nothing
            p2.Image = formt.p2.Image.Clone : p3.Image = formt.p3.Image.Clone : p4.Image = formt.p4.Image.Clone : p5.Image = formt.p5.Image.Clone
            ' The saved grid is shown again only when kpod = 0.
            If kpod = 0 And l1g = 1 Then : MS1.Visible = True : End If
            If kpod = 0 And l1g = 4 Then : MS4.Visible = True : End If
            If kpod = 0 And l1g = 5 Then : MS5.Visible = True : End If
            If kpod = 0 And l1g = 6 Then : MS6.Visible = True : End If

            ijjdd = 1
            CType(Toolbar3.Items(1), ToolStripButton).Checked = qrm
            CType(Toolbar3.Items(2), ToolStripButton).Checked = qrm2
            CType(Toolbar3.Items(4), ToolStripButton).Checked = qrm3
            CType(Toolbar3.Items(5), ToolStripButton).Checked = qrm4
            CType(Toolbar3.Items(6), ToolStripButton).Checked = qrm5
            ijjdd = 0
            ' qrmmaxcrc3 takes the captured value only if it is nonzero. Otherwise it keeps
            ' whatever the last section left.
            If qrmmaxcrc3_ <> 0 Then : qrmmaxcrc3 = qrmmaxcrc3_ : End If
            _Label3_34_Click(_Label3_34, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Writes the sixteen working maxima back into columns 5 to 20 of qrmaxi row itrpro. The column
    ''' order is the same one the section loop uses when loading qrmaxi(k, 5..20), so a load
    ''' followed by zapohh round-trips those columns. Columns 1 and 2 are not written.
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
        If kpod = 0 Then : Frame15.Visible = True : End If
        ' Hides the input fields and shrinks Text5 so Frame15 can sit at the top. Frame15 itself
        ' is made visible only when kpod = 0.
        Text1(27).Visible = False : Text1(16).Visible = False : Text1(26).Visible = False : Text1(28).Visible = False : Text5.Height = 171 : Text5.Refresh()
        Label3(10).Visible = False : Label3(28).Visible = False : Text1(17).Visible = False : Text1(28).Visible = False : Op6(0).Visible = False : Op6(1).Visible = False
        Frame15.Top = 190 : Frame15.Refresh()
        Pb2.Value = 1
        ' And binds tighter than Or, so the first branch applies when buttons 6 and 2 are both
        ' checked, or when either console button is checked.
        If _Toolbar3_Button6.Checked = True And _Toolbar3_Button2.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True Then
            ' Each grid row counts 2 steps on this path and 4 on the other. With MS1.Rows = 12 and
            ' MS6.Rows = 7, the maximum is 10*2+8+5*2 = 38 here, against 10*4+11+5*4 = 71 below.
            Pb2.Maximum = (MS1.Rows - 2) * 2 + 8 + (MS6.Rows - 2) * 2
        Else
            Pb2.Maximum = (MS1.Rows - 2) * 4 + 11 + (MS6.Rows - 2) * 4
        End If
        Pb2.Minimum = 1


    End Sub
    ''' <summary>
    ''' Calls obmen, then swaps three pairs of values through q. The swaps happen after obmen
    ''' returns, so obmen sees the unswapped pairs.
    ''' </summary>
    Private Sub uwuye()
        obmen()
        q = qrdv : qrdv = qrdn : qrdn = q
        q = qrkv : qrkv = qrkn : qrkn = q
        q = qrshv1 : qrshv1 = qrshn1 : qrshn1 = q
        ' This tests qrkn after the swap, so it reflects the old qrkv. When it is 0, qrx is copied
        ' into qrx10 and ktipr becomes 2. Otherwise qrx is cleared.
        If qrkn = 0 Then : qrx10 = qrx : Else : qrx = 0 : End If
        If qrkn = 0 Then : ktipr = 2 : End If


    End Sub


End Class
End Namespace
