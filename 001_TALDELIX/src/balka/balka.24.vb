' Part of the beam form: swapping the top and bottom reinforcement data, searching section sizes
' for the smallest one that passes the checks, and reading I-section dimensions in centimetres.
' obmen exchanges values by replaying the Command5 and Command3 handlers and then swapping label
' texts and Text1(20)/Text1(25). podbor steps Text1(1) and Text1(0) in 0.01 increments and runs
' the calculation chosen by lrpodsdp for each trial size. It reads kpod and the red backgrounds on
' Text5 and Text8(4) to decide whether a size fails. dvut fills the jh0/jh1/jb/jb_/jhf fields from
' the form.
Namespace TALDELIX
    Partial Class balka
        Inherits System.Windows.Forms.Form

        Private Sub obmen()
            Dim kchs1 As Short
            Dim kchr1 As Short
            Dim sa As String
            Dim sa1 As String
            Dim sa2 As String
            Dim sb As String
            Dim sb1 As String
            Dim sb2 As String

            ' The first Command5 pass captures kchs and the three text boxes, and the Command3
            ' pass captures kchr and its texts. Each set is then written back before the opposite
            ' handler runs, with kchr and kchs crossed, so the two sides end up exchanged.
            Call Command5_Click(Command5, New System.EventArgs())
            kchs1 = kchs
            sa = Text3.Text
            sa1 = Text4.Text
            sa2 = Text6.Text
            Call Command3_Click(Command3, New System.EventArgs())
            kchr1 = kchr
            sb = Text3.Text
            sb1 = Text4.Text
            sb2 = Text6.Text
            Text3.Text = sa
            Text4.Text = sa1
            Text6.Text = sa2
            kchr = kchs1
            Call Command5_Click(Command5, New System.EventArgs())
            Text3.Text = sb
            Text4.Text = sb1
            Text6.Text = sb2
            kchs = kchr1
            Call Command3_Click(Command3, New System.EventArgs())

            ' Val reads only the leading number of each label, so "150 - Шаг..." gives 150. The
            ' count and spacing values then change sides while each label keeps the caption text
            ' for its own side.
            sarz1 = krst.Text
            sarz2 = ksst.Text
            sarz3 = shp1.Text
            sarz4 = shp.Text

            shp1.Text = Format(Val(sarz4), "0") + " - Шаг верхней арматуры,мм (0-произвольно)"
            shp.Text = Format(Val(sarz3), "0") + " - Шаг нижней арматуры,мм (0-произвольно)"
            ksst.Text = Format(Val(sarz1), "0") + " - Количество верхних стержней (0-произвольно)"
            krst.Text = Format(Val(sarz2), "0") + " - Количество нижних стержней (0-произвольно)"
            Call obmen_dvut()  'обмен двутавров
            ' kkvv is 2 only while Text1(20) and Text1(25) are exchanged through TextBox39 as a
            ' temporary, and is 0 afterwards. TextBox39 is left holding the old Text1(20) value.
            kkvv = 2
            TextBox39.Text = Text1(20).Text
            Text1(20).Text = Text1(25).Text
            Text1(25).Text = TextBox39.Text
            kkvv = 0

        End Sub

        Private Sub podbor()    'подбор сечения
            Dim t_level, t_size As Double
            Dim t_size1 As Double
            Dim t_size2 As Double
            Dim t_level2 As Double
            Dim t_level1 As Double
            Dim s1, s2 As String
            Dim iarm As Short
            Dim zn As Short

            ' If both dimensions are fixed there is nothing left to vary. The loops below would
            ' also run only once.
            If xxx0.Checked And xxx1.Checked Then
                Call MsgBox("Высота сечения и ширина пользователем зафиксированы - подбор потерял свой смысл!", vbExclamation, "Подбор сечения")
                Exit Sub
            End If

            If xxx2.Checked And Not efr.Checked Then
                Call MsgBox("Программа не может подобрать сечение с конструктивным поперечным армированием, так как расчет на поперечную силу отключен!", vbExclamation, "Подбор сечения")
                Exit Sub
            End If

            ' kpod is 1 while a search is running. After each trial, -1, -2 or -3 ends the search
            ' and -4 rejects the current size.
            kpod = 1
            Call efrf_Click(efrf, New System.EventArgs())
            Call ergr_Click(ergr, New System.EventArgs())

            For iarm = 0 To 15
                Option3(iarm).Visible = False
            Next

            Frame3.Enabled = False
            Frame5.Enabled = False
            Frame8(1).Enabled = False

            Text5.Visible = False
            cmdrasch(0).Text = "Стоп"
            ' zn stores the button's height so it can be restored at the end. Meanwhile the "Стоп"
            ' button is stretched down over the area of the hidden cmdrasch(1).
            zn = cmdrasch(0).Height
            cmdrasch(0).Height = cmdrasch(1).Height + cmdrasch(1).Top - cmdrasch(0).Top

            cmdrasch(1).Visible = False
            Command5.Enabled = False
            Command3.Enabled = False
            Command6.Enabled = False
            Command1.Enabled = False
            Command4.Enabled = False

            Text8(0).Visible = False
            Text8(1).Visible = False
            Text8(2).Visible = False
            Text8(3).Visible = False
            Text8(4).Visible = False

            mnufile.Enabled = False
            mnbe.Enabled = False
            frgr.Enabled = False
            mnuplt.Enabled = False
            dop.Enabled = False
            poper.Enabled = False
            mn_progib1.Enabled = False
            dsf.Enabled = False
            mnuspravka1.Enabled = False
            mntre.Enabled = False

            Pb1.Minimum = 0

            Pb1.Visible = True
            Pb1.Value = 0

            kpod = 1

            Dim minl_t As Double
            Dim minl_z As Double

            minl_t = 0
            minl_z = 0

            ' 0.0001 is added so that repeated 0.01 steps in floating point still reach the
            ' entered value. Text1(1) is varied as t_level and Text1(0) as t_size. s1 and s2 keep
            ' the originals for restoring after a failure.
            t_level1 = Val(Text1(1).Text) + 0.0001
            t_size1 = Val(Text1(0).Text) + 0.0001

            s1 = Text1(1).Text
            s2 = Text1(0).Text

            t_level2 = 0

            ' A fixed dimension gets a start equal to its end, so its loop runs once. A free
            ' dimension is scanned from 0.
            If xxx1.Checked Then t_level2 = t_level1
            t_size2 = 0
            If xxx0.Checked Then t_size2 = t_size1

            ' The maximum approximates the trial count. For example, with 0.6 and 0.3 entered,
            ' CInt(0.6001*10000*0.3001) = 1801, while the loops make about 61*31 steps. The check
            ' before incrementing keeps Value below Maximum, so the bar stops one short.
            If Not xxx0.Checked And Not xxx1.Checked Then
                Pb1.Maximum = CInt(t_level1 * 100 * 100 * t_size1)
            End If
            If xxx0.Checked And Not xxx1.Checked Then
                Pb1.Maximum = CInt(100 * t_level1)
            End If

            If Not xxx0.Checked And xxx1.Checked Then
                Pb1.Maximum = CInt(100 * t_size1)
            End If

            If Combo1(1).Visible = False Then
                p2.Visible = False
                p3.Visible = False
                p4.Visible = False
                Frame7.Enabled = False
            End If

            SB1.Enabled = False

            For t_level = t_level2 To t_level1 Step 0.01
                For t_size = t_size2 To t_size1 Step 0.01

                    If Pb1.Value + 1 < Pb1.Maximum Then
                        Pb1.Value = Pb1.Value + 1
                    End If

                    ' Once a passing size exists, any larger-area trial is skipped without
                    ' calculating, unless nnn is checked.
                    If minl_t <> 0 And minl_z <> 0 And minl_z * minl_t < t_level * t_size And Not nnn.Checked Then
                    Else

                        ' Sizes are compared in cm: each must exceed Text1(20)+Text1(25)+5. With
                        ' qqq checked, t_level must also exceed that sum plus the bar spacing
                        ' converted from mm. For example, 3+3 with spacing 200 requires
                        ' t_level*100 ≥ 26.
                        If t_level * 100 < Val(Text1(20).Text) + Val(Text1(25).Text) + 5 Then GoTo fff1
                        If t_level * 100 < Val(Text1(20).Text) + Val(Text1(25).Text) + Val(shp.Text) / 10 And qqq.Checked And Val(shp.Text) > 0 Then GoTo fff1
                        If t_level * 100 < Val(Text1(20).Text) + Val(Text1(25).Text) + Val(shp1.Text) / 10 And qqq.Checked And Val(shp1.Text) > 0 Then GoTo fff1
                        If t_size * 100 < Val(Text1(20).Text) + Val(Text1(25).Text) + 5 Then GoTo fff1

                        ' The trial size is written to the fields before the calculation calls
                        ' run. Afterwards the fields are replaced with the best size or restored
                        ' to s1/s2.
                        Text1(1).Text = Format(t_level, "0.000")
                        Text1(0).Text = Format(t_size, "0.000")

                        ' lrpodsdp selects the calculation. With 0, cmdrasch(1) runs (when kfw is
                        ' 9960) and/or rasch_prolet runs (when Combo1(1) is hidden). With 1, mxras
                        ' runs, and with 2, myras runs.
                        If kfw = 9960 And lrpodsdp = 0 Then
                            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
                        End If

                        If Not Combo1(1).Visible And lrpodsdp = 0 Then Call rasch_prolet_Click(rasch_prolet, New System.EventArgs())

                        If lrpodsdp = 1 Then mxras()
                        If lrpodsdp = 2 Then myras()

                        If kpod = -1 Or kpod = -2 Or kpod = -3 Then GoTo m1
                        ' A red background on Text5 or Text8(4), or kpod -4, marks the trial as
                        ' failed.
                        If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Or kpod = -4 Or ColorTranslator.ToOle(Text8(4).BackColor) = ColorTranslator.ToOle(Color.Red) Then GoTo fff1

                        ' The product t_level*t_size is the comparison key. The strict comparison
                        ' keeps the first size found when areas are equal.
                        If minl_t = 0 Or minl_z = 0 Then
                            minl_t = t_level
                            minl_z = t_size
                        ElseIf minl_z * minl_t > t_level * t_size Then
                            minl_t = t_level
                            minl_z = t_size
                        End If

                    End If

fff1:

                    ' kpod is reset on every iteration so that a -4 from one trial does not reject
                    ' the next one.
                    kpod = 1

                Next
            Next
            kpod = 0

            ' The calculation is run again on the best size so that the displayed results belong
            ' to it rather than to the last trial.
            If minl_t <> 0 And minl_z <> 0 Then

                Text1(1).Text = Format(minl_t, "0.000")
                Text1(0).Text = Format(minl_z, "0.000")

                If kfw = 9960 And lrpodsdp = 0 Then
                    Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
                End If

                If Not Combo1(1).Visible And lrpodsdp = 0 Then Call rasch_prolet_Click(rasch_prolet, New System.EventArgs())

                If lrpodsdp = 1 Then mxras()
                If lrpodsdp = 2 Then myras()

            Else

m1:
                ' -2 and -3 mean the search was interrupted. -3 additionally ends the application
                ' through End. Any other value reaching here is reported as "no section found".
                If kpod <> -2 And kpod <> -3 Then
                    Call MsgBox("Не удалось подобрать сечение!", vbExclamation, "Подбор сечения")
                Else
                    Call MsgBox("Прервано пользователем", vbExclamation, "Подбор сечения")
                    If kpod = -3 Then End
                End If

                kpod = 0

                ' On failure, the original sizes are restored and every result field is reset to
                ' grey "---" with the chart cleared.
                Text1(1).Text = s1
                Text1(0).Text = s2
                Text5.Text = ""

                Text8(0).BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text8(1).BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text8(2).BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text8(3).BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text8(4).BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))

                Text23.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text24.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text25.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))
                Text29.BackColor = ColorTranslator.FromOle(RGB(224, 224, 224))

                Text8(0).Text = "---"
                Text8(1).Text = "---"
                Text8(2).Text = "---"
                Text8(3).Text = "---"
                Text8(4).Text = "---"

                Text23.Text = "---"
                Text24.Text = "---"
                Text25.Text = "---"
                Text29.Text = "---"

                Graf1.Clear(Color.White)

                Text7(40).Visible = False

            End If

            If Combo1(1).Visible = False Then

                p2.Visible = True
                p3.Visible = True
                p4.Visible = True
                Text11.Visible = False
                Text12.Visible = False
                Text13.Visible = False
                Frame7.Enabled = True

            End If

            SB1.Enabled = True

            Text8(0).Visible = True
            Text8(1).Visible = True
            Text8(2).Visible = True
            Text8(3).Visible = True
            Text8(4).Visible = True

            Pb1.Visible = False

            cmdrasch(0).Text = "Подбор сечения"
            ' cmdrasch(1) is shown again only when kfw is 9960, which matches the condition under
            ' which it is called during the search.
            If kfw = 9960 Then
                cmdrasch(1).Visible = True
            End If
            cmdrasch(0).Height = zn
            Command5.Enabled = True
            Command3.Enabled = True
            Command6.Enabled = True
            Command1.Enabled = True
            Command4.Enabled = True

            For iarm = 0 To 15
                Option3(iarm).Visible = True
            Next

            Frame3.Enabled = True
            Frame5.Enabled = True
            Frame8(1).Enabled = True
            Frame2.Enabled = True

            Text5.Visible = True

            mnufile.Enabled = True
            mnbe.Enabled = True
            mnuplt.Enabled = True
            frgr.Enabled = True
            dop.Enabled = True
            poper.Enabled = True
            mn_progib1.Enabled = True
            dsf.Enabled = True
            mnuspravka1.Enabled = True
            mntre.Enabled = True

        End Sub 'перебор размеров при подборе сечения

        Private Sub dvut()
            ' When _Toolbar4_Button1 is checked, nothing is read and the j* fields keep their
            ' previous values.
            If _Toolbar4_Button1.Checked = True Then Exit Sub

            jh0 = Val(Text1(23).Text) * 100   'высота полки,см (фактическая картинка)
            jh1 = Val(Text1(22).Text) * 100   'высота полки,см (фактическая картинка)
            jb_ = Val(Text1(15).Text) * 100   'ширина полки ,см (фактическая картинка)
            jb = Val(Text1(1).Text) * 100  'ширина ребра ,см (фактическая картинка)

            If _Toolbar4_Button2.Checked = True Then
                Dim iii As Short
                ' Text1(15) may hold "a/b". The part after the slash replaces jb. For example,
                ' "0.4/0.12" gives iii=4, Right(...,4)="0.12" and jb=12.
                iii = InStr(1, Text1(15).Text, "/", CompareMethod.Binary)
                If iii >= 1 Then
                    jb = Val(Strings.Right(Text1(15).Text, Len(Text1(15).Text) - iii)) * 100
                End If
            End If

            ' In this mode Text1(15) and Text1(1) swap roles: rib thickness and flange width.
            If _Toolbar4_Button4.Checked = True Then 'отдельно находим значение толщины ребра
                jb = Val(Text1(15).Text) * 100
                jb_ = Val(Text1(1).Text) * 100  'ширина полки ,см (фактическая картинка)
            End If

            ' jhf is the total height in cm minus the flange heights. For example, 0.6 with jh1=10
            ' and jh0=8 gives 42. With neither Button2 nor Button3 checked, jhf keeps its previous
            ' value.
            If _Toolbar4_Button2.Checked Then jhf = Val(Text1(0).Text) * 100 - jh1 - jh0
            If _Toolbar4_Button3.Checked Then jhf = Val(Text1(0).Text) * 100 - jh0

            ' The _pr copies are refreshed only when b_obmendvut is False. While it is True they
            ' keep their earlier values.
            If Not b_obmendvut Then
                jb_pr = jb
                jb_pr_ = jb_
                jh0_pr = jh0
                jh1_pr = jh1
                jhf_pr = jhf
            End If

        End Sub
    End Class
End Namespace
