' Computes bending moments in a slab-on-ground floor layer by the method the report names
' (СП29.13330.2011 Appendix Ж), using two tables: rectangular loads in dg1, and slab regions and
' cutouts in dg2. The click handler first validates the form. It then derives the concrete modulus
' Eb1 and the elastic length l, and refines the x and y grid lines held in List_x and List_y. Next
' it fills the shared array nmas in two passes: moments from loads lying directly over a cell,
' then the influence of every loaded cell on every other cell. Both passes use bilinear lookups in
' the tables nj2_* and nj1_*. Results are scaled by factors that depend on reinforcement, and
' their extremes go into shared fields such as nmx_max; ris() is then called, and when b_otchet is
' set a text report with pasted pictures is written to rtb1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Public Class pole
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click redoes the whole calculation from the current inputs. The handler reads controls
    ''' on this form and on balka, and overwrites shared fields such as nmas, the extremes and
    ''' n_podstil_G_srednee.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' MO and Mmax are reused for several things: the two interpolated table moments,
        ' clearances in the support check, and later the source cell widths in millimetres. MOpr
        ' holds the smallest clearance in metres.
        Dim MO As Single, MOpr As Single, Mmax As Single
        Dim zn As Single, zo As Single
        Dim ns As String, sTck As String
        ' k4 and k5 keep the column and row at which a table search stopped; the interpolation
        ' reads them after the search loops have ended.
        Dim k1 As Short, k2 As Short, k3 As Short, k4 As Short, k5 As Short
        ' l is the elastic length in metres. l0 is a running offset in millimetres during grid
        ' refinement, and at the end it holds the summed load values.
        Dim etag_, l, l0 As Single, nj As Single
        Dim s1j, s2j, s1jmax As Single, s2jmax As Single
        ' k2j1 and k2j2 grade the top and bottom mesh: 0 means no mesh, 1 a reinforcement ratio at
        ' or below 0.001, and 2 a ratio above it.
        Dim k2j1 As Short, k2j2 As Short
        Dim s3, s4, s5, s6 As Single
        ' k_1 and k_2 are the interpolation fractions within the found table intervals; -1 means
        ' that no interval was found.
        Dim k_1, k_2 As Single
        Dim xi1, xi2 As Single
        Dim Ks As Single, kst As Single, Eb1 As Single
        Dim mo1, moy, Psi1, Psi3 As Single
        ' k_otv becomes True at the first slab cell, and that cell's moments seed all the
        ' extremes.
        Dim k_otv As Boolean = False

        ' While balka.kl is visible, at most two load rows are accepted. The loops below treat the
        ' last grid row as not holding data, so RowCount - 1 is the number of data rows.
        If balka.kl.Visible And dg1.RowCount - 1 >= 3 Then
            MsgBox("Количество строк в таблице с нагрузками в деморежиме ограничено - не более двух строк!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Расчет плиты")
            Exit Sub
        End If
        ' Under the same condition the slab thickness is capped at 100 mm.
        If balka.kl.Visible And Val(TextBox1.Text) > 100 Then
            MsgBox("Толщина плиты в деморежиме ограничена - не более 100мм!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Расчет плиты")
            Exit Sub
        End If

        ' Each failed check from here to the t4 check shows a message and leaves before any shared
        ' state changes. Which soil list is required depends on RadioButton1 or RadioButton2.
        If RadioButton1.Checked And ComboBox1.SelectedIndex < 0 Then
            MsgBox("Выберите грунт основания.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        If RadioButton2.Checked And ComboBox2.SelectedIndex < 0 Then
            MsgBox("Выберите грунт основания.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If


        ' Index 0 of ToolStripDropDownButton1 is the type the next message calls the given slab.
        ' It forbids CheckBox2, and later it switches on the taper of the factors by distance to
        ' region edges.
        If ToolStripDropDownButton1.SelectedIndex < 0 Then
            MsgBox("Выберите тип конструкции.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If
        If Val(TextBox1.Text) <= 0 Then
            MsgBox("Задайте толщину плиты.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If
        If ToolStripDropDownButton1.SelectedIndex = 0 And CheckBox2.Checked Then
            MsgBox("Выбран тип конструкции Заданная плита. Для это типа конструкции не допускается задавать наличие армирования соединения швов.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If

        ' Index 0 of Combo22 and Combo33 means no mesh, so a top mesh without a bottom mesh is
        ' rejected.
        If Combo33.SelectedIndex = 0 And Combo22.SelectedIndex > 0 Then
            MsgBox("Программой не предусмотрено армирование только верхней сеткой.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If

        If Combo22.SelectedIndex > 0 And Val(TextBox2.Text) = 0 Then
            MsgBox("Не задан шаг верхней сетки.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If

        If Combo33.SelectedIndex > 0 And Val(TextBox3.Text) = 0 Then
            MsgBox("Не задан шаг нижней сетки.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If

        If Combo2.SelectedIndex < 0 And Combo22.SelectedIndex > 0 Then
            MsgBox("Не задан класс арматуры верхней сетки.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If
        If Combo3.SelectedIndex < 0 And Combo33.SelectedIndex > 0 Then
            MsgBox("Не задан класс арматуры нижней сетки.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If
        ' Both diameter lists need a selection, even if it is index 0 for no mesh, because a
        ' negative index means nothing has been picked.
        If Combo22.SelectedIndex < 0 Then
            MsgBox("Не задан диаметр арматуры верхней сетки.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If
        If Combo33.SelectedIndex < 0 Then
            MsgBox("Не задан диаметр арматуры нижней сетки.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If


        ' Zero in t4 is allowed and means the grid is refined only by the 0.6·l rule below. Values
        ' between 0 and 100 mm are rejected.
        If Val(t4.Text) < 100 And Val(t4.Text) > 0 Then
            MsgBox("Задайте размер конечного элемента не менее 100мм.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
            Exit Sub
        End If

        ' From here down to the spacing checks the messages are warnings only, and the handler
        ' goes on. Cover minus half the bar diameter must reach 20 mm; for example, a 25 mm cover
        ' with a 12 mm bar gives 19 and warns.
        If Val(Combo22.Text) > 0 And Val(_Text1_2.Text) - Val(Combo22.Text) / 2 < 20 Then
            MsgBox("Внимание! Верхняя сетка. Нарушено требование СП29.13330.2011 Приложение Ж, пункт Ж.1.4. Толщина защитного слоя бетона в железобетонных подстилающих слоях должна составлять не менее 20мм.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
        End If

        If Val(Combo33.Text) > 0 And Val(_Text1_3.Text) - Val(Combo33.Text) / 2 < 20 Then
            MsgBox("Внимание! Нижняя сетка. Нарушено требование СП29.13330.2011 Приложение Ж, пункт Ж.1.4. Толщина защитного слоя бетона в железобетонных подстилающих слоях должна составлять не менее 20мм.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
        End If

        ' A thickness below 100 mm only warns here, because a non-positive thickness was already
        ' rejected above.
        If Val(TextBox1.Text) < 100 Then
            MsgBox("Внимание! Нарушено требование СП29.13330.2011 Приложение Ж, пункт Ж.1.3. Толщина подстилающего слоя должна составлять не менее 100мм.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
        End If

        ' A spacing outside 100 to 200 mm warns, separately for each mesh that is present.
        If Combo22.SelectedIndex > 0 And (Val(TextBox2.Text) < 100 Or Val(TextBox2.Text) > 200) Then
            MsgBox("Внимание! Верхняя сетка. Нарушено требование СП29.13330.2011 Приложение Ж, пункт Ж.1.6. Шаг стержней в подстилающем слое должен приниматься от 100 до 200мм.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
        End If

        If Combo33.SelectedIndex > 0 And (Val(TextBox3.Text) < 100 Or Val(TextBox3.Text) > 200) Then
            MsgBox("Внимание! Нижняя сетка. Нарушено требование СП29.13330.2011 Приложение Ж, пункт Ж.1.6. Шаг стержней в подстилающем слое должен приниматься от 100 до 200мм.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
        End If

        ns = vbCrLf

        ' sTck collects the calculation lines for the report and is filled only while b_otchet is
        ' set.
        sTck = ""
        ' For the first ris() call, i_ris is saved in k4 and set to 0, and b_ris is raised. Both
        ' are restored after the call, and a b_err set during it stops the handler.
        b_ris = True
        k4 = i_ris
        i_ris = 0
        ' The grids and the report box are hidden, leaving only pic1 in view while the calculation
        ' runs.
        dg1.Visible = False
        pic1.Visible = True
        dg2.Visible = False
        rtb1.Visible = False
        ToolStripButton18.Enabled = False
        ToolStripButton19.Enabled = False
        ToolStripButton20.Enabled = False
        ris()
        b_ris = False
        i_ris = k4
        If b_err Then Exit Sub
        ' On Error GoTo 0 leaves no active handler, so any runtime error below propagates to the
        ' caller.
        On Error GoTo 0

        k2j2 = 0
        k2j1 = 0

        ' A mesh with an index above 0 starts at grade 1 and is raised to grade 2 when its ratio
        ' exceeds 0.001.
        If Combo22.SelectedIndex > 0 Then k2j1 = 1
        If Combo33.SelectedIndex > 0 Then k2j2 = 1

        If k2j1 = 1 Then
            s5 = Val(TextBox2.Text)
            ' kst is the number of bars per metre from the spacing in millimetres; for example,
            ' 200 mm gives 5.
            kst = 1000 / s5
            ' The effective depth used for the top mesh is the thickness minus the bottom cover
            ' field.
            s6 = Val(TextBox1.Text) - Val(_Text1_3.Text)

            k5 = Val(Combo22.Text)

            ' zn is the bar area per metre divided by the effective depth times 1000 mm. Example:
            ' d 10 mm, spacing 200, thickness 150, other cover 30 gives 78.54·5 = 392.7 mm², then
            ' /120 /1000 ≈ 0.0033, which is above 0.001, so the grade is 2.
            zn = System.Math.PI * k5 ^ 2 / 4 * kst / s6 / 1000

            If zn > 0.001 Then
                k2j1 = 2
            Else
                k2j1 = 1
            End If
        End If
        ' The bottom mesh is graded the same way, with its effective depth taken from the top
        ' cover field.
        If k2j2 = 1 Then
            s5 = Val(TextBox3.Text)
            kst = 1000 / s5
            s6 = Val(TextBox1.Text) - Val(_Text1_2.Text)

            k5 = Val(Combo33.Text)

            zn = System.Math.PI * k5 ^ 2 / 4 * kst / s6 / 1000
            If zn > 0.001 Then
                k2j2 = 2
            Else
                k2j2 = 1
            End If
        End If

        ' This is only a warning; the grades stay as computed.
        If k2j1 = 2 And k2j2 = 1 Then
            MsgBox("Внимание! Задано расчетное верхнее армирование при нижнем конструктивном армировании.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
        End If

        ' Ks divides the stiffness when l is derived below.
        Ks = Val(TextBox4.Text) 'Коэфф. постели, кН/м3

        ' Only the short-term extremes are zeroed here. The pass below overwrites them from the
        ' first slab cell.
        nmx_max = 0
        nmy_max = 0
        nmax = 0
        nmin = 0
        nmx_min = 0
        nmy_min = 0

        ' Four cases of CheckBox4 and CheckBox5 (long-term action and cracking, per the report
        ' lines) choose how Eb1 is derived. Each case takes a kgf/cm² value from balka and
        ' multiplies it by 0.09806650124809235/1000 to get GPa. Example: Eb 300000 gives
        ' 0.85·300000·0.0980665/1000 ≈ 25.0 GPa.
        If CheckBox4.Checked = False And CheckBox5.Checked = False Then
            Eb1 = 0.85 * Val(balka.Text20.Text) * 0.09806650124809235 / 1000
            If b_otchet Then
                sTck = sTck & "Модуль деформации сжатого бетона Eb1 (формула 8.146 СП63.13330.2018):" & vbCrLf
                sTck = sTck & "Eb1 = 0.85*Eb = " & Format(Eb1, "0.0##") & "ГПа" & vbCrLf
            End If
        End If
        If CheckBox4.Checked = True And CheckBox5.Checked = False Then
            ' With long-term action only, Eb is divided by 1 plus the creep coefficient held in
            ' balka.hthy(0); a coefficient of 2.0 leaves one third of Eb.
            Eb1 = Val(balka.Text20.Text) / (1 + Val(balka.hthy(0).Text)) * 0.09806650124809235 / 1000
            If b_otchet Then
                ' The report line cites the standard's table only while balka.m(17) is unchecked.
                If balka.m(17).Checked = False Then
                    sTck = sTck & "Коэффициент ползучести бетона (таблица 6.12 СП63.13330.2018):" & vbCrLf
                End If
                If balka.m(17).Checked = True Then
                    sTck = sTck & "Коэффициент ползучести бетона:" & vbCrLf
                End If
                sTck = sTck & "фb,cr = " & Format(Val(balka.hthy(0).Text), "0.0#") & vbCrLf
                sTck = sTck & "Модуль деформации сжатого бетона Eb1 (формула 8.147 СП63.13330.2018):" & vbCrLf
                sTck = sTck & "Eb1 = Eb/(1+фb,cr) = " & Format(Eb1, "0.0##") & "ГПа" & vbCrLf
            End If
        End If

        ' With cracking only, the fixed strain 0.0015 turns Rb,ser into a reduced modulus; for
        ' example, Rb,ser 200 gives 200/0.0015 ≈ 133333 before conversion.
        If CheckBox4.Checked = False And CheckBox5.Checked = True Then
            etag_ = 0.0015
            Eb1 = Val(balka.Text22.Text) / etag_
            Eb1 = Eb1 * 0.09806650124809235 / 1000
            If b_otchet Then
                sTck = sTck & "Коэффициент Eb1,red = " & Format(etag_, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf
                sTck = sTck & "Приведенный модуль деформации бетона Eb,red (формула 6.9 СП63.13330.2018):" & vbCrLf
                sTck = sTck & "Eb1 = Eb,red = Rb,ser/Eb1,red = " & Format(Eb1, "0.0") & "ГПа" & vbCrLf
            End If
        End If
        ' With both boxes checked, the strain follows which of fot75, fot50 and fot40 is checked;
        ' if several are checked, the last one tested wins.
        If CheckBox4.Checked = True And CheckBox5.Checked = True Then
            If balka.fot75.Checked = True Then
                etag_ = 0.0024
            End If
            If balka.fot50.Checked = True Then
                etag_ = 0.0028
            End If
            If balka.fot40.Checked = True Then
                etag_ = 0.0034
            End If

            Eb1 = Val(balka.Text22.Text) / etag_
            Eb1 = Eb1 * 0.09806650124809235 / 1000
            If b_otchet Then
                sTck = sTck & "Коэффициент Eb1,red = " & Format(etag_, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf
                sTck = sTck & "Приведенный модуль деформации бетона Eb,red (формула 6.9 СП63.13330.2018):" & vbCrLf
                sTck = sTck & "Eb1 = Eb,red = Rb,ser/Eb1,red = " & Format(Eb1, "0.0") & "ГПа" & vbCrLf
            End If
        End If


        ' s3 is the thickness in metres. s4 is the cylindrical stiffness with a Poisson ratio of
        ' 0.2, since 12·(1 − 0.2²) = 11.52.
        s3 = Val(TextBox1.Text) / 1000
        s4 = Eb1 * s3 ^ 3 / 11.52
        ' Two square roots give the fourth root of D·1000/Ks. Example: Eb1 25.0 and h 0.15 give D
        ' = 25·0.003375/11.52 ≈ 0.0733. With Ks 50, 73.3/50 = 1.466, whose fourth root gives l ≈
        ' 1.10 m.
        l = System.Math.Sqrt(s4 * 1000 / Ks)
        l = System.Math.Sqrt(l)
        If b_otchet Then
            sTck = sTck & "Цилиндрическая жесткость сечения по формуле Ж.16:" & vbCrLf
            sTck = sTck & "D = (Eb1*h^3)/(12*(1-0.2^2)) = " & Format(s4, "0.000000") & "МН*м2/м" & vbCrLf
            sTck = sTck & "Упругая характеристика гибкости по формуле Ж.15:" & vbCrLf
            sTck = sTck & "l = (D/Ks)^(1/4) = " & Format(l, "0.0") & "м" & vbCrLf & vbCrLf
            ' The two headings below are placeholders. After the second ris() call the report
            ' searches for this exact text and pastes a picture just after each heading, so their
            ' wording must stay unchanged.
            sTck = sTck & "Усилия получены расчетом по формулам Ж.8, Ж.9, Ж.10, Ж.12 и данных таблиц приложения Ж." & vbCrLf & vbCrLf
            sTck = sTck & "Усилия Мх, тм/м:" & vbCrLf & vbCrLf
            sTck = sTck & "Усилия Му, тм/м:" & vbCrLf & vbCrLf
        End If

4:
        '****Обнуляем координаты nx_delta для начала нумерации в 0 точке
        nx_delta = 0
        ' nx_delta starts at 0, so it moves only for negative coordinates, and ends as the
        ' smallest x. Duplicates are removed one at a time, and the scan restarts at label 4 after
        ' each removal because it shifts the indices the loops rely on.
        For k1 = 0 To List_x.Items.Count - 1
            For k2 = k1 + 1 To List_x.Items.Count - 1
                If List_x.Items.Item(k1) = List_x.Items.Item(k2) Then List_x.Items.Remove(List_x.Items.Item(k2)) : GoTo 4
            Next
            ' Commas become dots before Val is applied, because Val reads only a dot as the
            ' decimal point.
            ns = Replace(List_x.Items.Item(k1).ToString, ",", ".")
            If Val(ns) < nx_delta Then nx_delta = Val(ns)
        Next
5:
        ny_delta = 0
        ' The same duplicate removal and minimum search run for y, restarting at label 5.
        For k1 = 0 To List_y.Items.Count - 1
            For k2 = k1 + 1 To List_y.Items.Count - 1
                If List_y.Items.Item(k1) = List_y.Items.Item(k2) Then List_y.Items.Remove(List_y.Items.Item(k2)) : GoTo 5
            Next
            ns = Replace(List_y.Items.Item(k1).ToString, ",", ".")
            If Val(ns) < ny_delta Then ny_delta = Val(ns)
        Next

        ' Every coordinate is shifted by the minimum so that none is negative, and is written as
        ' fixed-width text with one decimal. The dot replacement runs again because Format may
        ' emit the locale's comma. Example: with a minimum of −500, 1200 becomes 0001700.0.
        For k1 = 0 To List_x.Items.Count - 1
            List_x.Items.Item(k1) = Replace(List_x.Items.Item(k1).ToString, ",", ".")
            List_x.Items.Item(k1) = Format(Val(List_x.Items.Item(k1).ToString) - nx_delta, "0000000.0")
            List_x.Items.Item(k1) = Replace(List_x.Items.Item(k1).ToString, ",", ".")
        Next k1

        For k1 = 0 To List_y.Items.Count - 1
            List_y.Items.Item(k1) = Replace(List_y.Items.Item(k1).ToString, ",", ".")
            List_y.Items.Item(k1) = Format(Val(List_y.Items.Item(k1).ToString) - ny_delta, "0000000.0")
            List_y.Items.Item(k1) = Replace(List_y.Items.Item(k1).ToString, ",", ".")
        Next k1

        ' List1 is a scratch copy from which List_x is rebuilt, with extra lines inserted between
        ' neighbours.
        List1.Items.Clear()

        For k1 = 0 To List_x.Items.Count - 1
            List1.Items.Add(List_x.Items.Item(k1))
        Next k1
        List_x.Items.Clear()


        ' The refinement relies on List1 being in ascending order; a negative gap inserts nothing.
        For k1 = 0 To List1.Items.Count - 1
            l0 = 0
            If k1 = 0 Then
                List_x.Items.Add(List1.Items.Item(k1))
            Else
67:
                ' And binds before Or, so points are inserted while the remaining gap exceeds t4
                ' (when t4 is set) or exceeds 0.6·l. The step is t4 if it fits within 0.6·l,
                ' otherwise 0.6·l. Example: gap 3000, t4 1000, l 1.1 gives a step of 660 and
                ' points at +660, +1320, +1980 and +2640; the remaining 360 ends the loop.
                While Val(List1.Items.Item(k1).ToString) - Val(List1.Items.Item(k1 - 1).ToString) - l0 > Val(t4.Text) And Val(t4.Text) > 0 Or (Val(List1.Items.Item(k1).ToString) - Val(List1.Items.Item(k1 - 1).ToString) - l0) / 1000 > 0.6 * l
                    If Val(t4.Text) > 0 And Val(t4.Text) / 1000 <= 0.6 * l Then l0 = l0 + Val(t4.Text)
                    If Val(t4.Text) > 0 And Val(t4.Text) / 1000 > 0.6 * l Then l0 = l0 + 0.6 * l * 1000
                    If Val(t4.Text) = 0 Then l0 = l0 + 0.6 * l * 1000
                    ' zo is measured from the previous original line, so l0 accumulates the steps.
                    zo = Val(List1.Items.Item(k1 - 1).ToString) + l0
                    List_x.Items.Add(Format(zo, "0000000.0"))
                End While
                ' Each original line is kept after the points inserted before it.
                List_x.Items.Add(List1.Items.Item(k1))
            End If
        Next k1

        List1.Items.Clear()

        ' The same copy and refinement run for y, with the same step rule.
        For k1 = 0 To List_y.Items.Count - 1
            List1.Items.Add(List_y.Items.Item(k1))
        Next k1

        List_y.Items.Clear()

        For k1 = 0 To List1.Items.Count - 1
            l0 = 0
            If k1 = 0 Then
                List_y.Items.Add(List1.Items.Item(k1))
            Else
677:
                While Val(List1.Items.Item(k1).ToString) - Val(List1.Items.Item(k1 - 1).ToString) - l0 > Val(t4.Text) And Val(t4.Text) > 0 Or (Val(List1.Items.Item(k1).ToString) - Val(List1.Items.Item(k1 - 1).ToString) - l0) / 1000 > 0.6 * l
                    If Val(t4.Text) > 0 And Val(t4.Text) / 1000 <= 0.6 * l Then l0 = l0 + Val(t4.Text)
                    If Val(t4.Text) > 0 And Val(t4.Text) / 1000 > 0.6 * l Then l0 = l0 + 0.6 * l * 1000
                    If Val(t4.Text) = 0 Then l0 = l0 + 0.6 * l * 1000
                    zo = Val(List1.Items.Item(k1 - 1).ToString) + l0
                    List_y.Items.Add(Format(zo, "0000000.0"))
                End While

                List_y.Items.Add(List1.Items.Item(k1))
            End If
        Next k1

        ' The handler returns here without computing or reporting anything when the command line
        ' is empty, the thickness is above 100 mm, and Module1.sys99 differs from Module1.dsyss by
        ' more than one.
        If Command.ToString = "" And CInt(s3 * 1000) > 100 And (((Val(Module1.sys99) <> Module1.dsyss)) And ((Val(Module1.sys99) - 1 <> Module1.dsyss)) And ((Val(Module1.sys99) + 1 <> Module1.dsyss))) Then
            Exit Sub
        End If

        ' For type index 0, MOpr starts at 1.2·l + 1 and drops to the least clearance between any
        ' load footprint and any region edge. Example: region width 6000, load width 1000, centre
        ' offset 2000 gives 3000 − 2000 − 500 = 500 mm, that is 0.5 m.
        If ToolStripDropDownButton1.SelectedIndex = 0 Then
            MOpr = 1.2 * l + 1

            'предельное расстояние до границы опоры
            For k1 = 0 To dg1.RowCount - 2
                For k2 = 0 To dg2.RowCount - 2
                    If dg2(3, k2).Value <> "Вырез в плите" Then
                        MO = Val(dg2(4, k2).Value) / 2 - Math.Abs(Val(dg1(2, k1).Value) - Val(dg2(1, k2).Value)) - Val(dg1(5, k1).Value) / 2
                        MO = MO / 1000
                        If MOpr > MO Then MOpr = MO

                        MO = Val(dg2(5, k2).Value) / 2 - Math.Abs(Val(dg1(3, k1).Value) - Val(dg2(2, k2).Value)) - Val(dg1(6, k1).Value) / 2
                        MO = MO / 1000
                        If MOpr > MO Then MOpr = MO
                    Else
                        ' For a cutout, the x clearance is measured outward from the cutout edge.
                        ' In y the value becomes 1 when the gap is under 1.2·l and 0 otherwise,
                        ' and that 0 or 1 then competes for the minimum.
                        MO = Math.Abs(Val(dg1(2, k1).Value) - Val(dg2(1, k2).Value)) - Val(dg2(4, k2).Value) / 2 - Val(dg1(5, k1).Value) / 2
                        MO = MO / 1000
                        If MOpr > MO Then MOpr = MO

                        MO = -(Math.Abs(Val(dg1(3, k1).Value) - Val(dg2(2, k2).Value)) - Val(dg2(5, k2).Value) / 2 - Val(dg1(6, k1).Value) / 2)
                        MO = MO / 1000
                        If ((-MO) < 1.2 * l) = True Then MO = 1 Else MO = 0
                        If MOpr > MO Then MOpr = MO
                    End If
                Next k2
            Next k1

        End If

        ' A second stop under the same command-line and Module1 condition applies when there are
        ' three or more load rows.
        If Command.ToString = "" And dg1.RowCount - 1 >= 3 And (((Val(Module1.sys99) <> Module1.dsyss)) And ((Val(Module1.sys99) - 1 <> Module1.dsyss)) And ((Val(Module1.sys99) + 1 <> Module1.dsyss))) Then Exit Sub
        'Обозначения векторов результатов расчета
        'mmas(x, y, 0) - номер строки в таблице с нагрузками на основание
        '                -1 =координата находится вне основания
        'mmas(x, y, 1) - Mx временный
        'mmas(x, y, 2) - My временный
        'mmas(x, y, 3) - площадь незасыпки
        'mmas(x, y, 4) - номер  строки в таблице незасыпки
        '                -1 - точка вне незасыпки
        '               >=0-точка в незасыпке
        'mmas(x, y, 5) - расчетный Mx
        'mmas(x, y, 6) - расчетный My
        ReDim nmas(List_x.Items.Count - 1, List_y.Items.Count - 1, 7)
        'расчет моментов в ячейках
        For k1 = 0 To List_x.Items.Count - 2
            ' Slot 7, which the list above does not name, is slot 3 weighted by each load's factor
            ' nj. ReDim leaves every slot at 0. The last grid line has no cell after it, which is
            ' why the loops run to Count - 2.
            For k2 = 0 To List_y.Items.Count - 2

                'эта точка в каком-то помещении?
                s1j = (Val(List_x.Items.Item(k1).ToString) + Val(List_x.Items.Item(k1 + 1).ToString)) / 2 + nx_delta
                s2j = (Val(List_y.Items.Item(k2).ToString) + Val(List_y.Items.Item(k2 + 1).ToString)) / 2 + ny_delta

                nmas(k1, k2, 3) = 0
                nmas(k1, k2, 7) = 0

                ' Slot 4 stays -1 unless some load footprint covers the centre.
                nmas(k1, k2, 4) = -1

                ' The cell takes the first non-cutout region whose rectangle holds the centre,
                ' edges included; the centre is in columns 1–2 and the size in columns 4–5. If no
                ' region holds it, slot 0 is set to -1 and the cell is skipped.
                For k3 = 0 To dg2.RowCount - 2
                    If dg2(3, k3).Value <> "Вырез в плите" Then
                        If (s1j >= Val(dg2(1, k3).Value.ToString) - Val(dg2(4, k3).Value.ToString) / 2 And s1j <= Val(dg2(1, k3).Value.ToString) + Val(dg2(4, k3).Value.ToString) / 2) Then
                            If (s2j >= Val(dg2(2, k3).Value.ToString) - Val(dg2(5, k3).Value.ToString) / 2 And s2j <= Val(dg2(2, k3).Value.ToString) + Val(dg2(5, k3).Value.ToString) / 2) Then
                                nmas(k1, k2, 0) = k3
                                GoTo 6
                            End If
                        End If
                    End If
                Next k3
                nmas(k1, k2, 0) = -1
                GoTo 8
6:
                'эта точка в вырезах
                For k3 = 0 To dg2.RowCount - 2
                    ' A centre inside any cutout is also marked as outside the slab, even when a
                    ' region holds it.
                    If dg2(3, k3).Value = "Вырез в плите" Then
                        If (s1j >= Val(dg2(1, k3).Value.ToString) - Val(dg2(4, k3).Value.ToString) / 2 And s1j <= Val(dg2(1, k3).Value.ToString) + Val(dg2(4, k3).Value.ToString) / 2) Then
                            If (s2j >= Val(dg2(2, k3).Value.ToString) - Val(dg2(5, k3).Value.ToString) / 2 And s2j <= Val(dg2(2, k3).Value.ToString) + Val(dg2(5, k3).Value.ToString) / 2) Then
                                nmas(k1, k2, 0) = -1
                                GoTo 8
                            End If
                        End If
                    End If
                Next k3

                nmas(k1, k2, 1) = 0
                nmas(k1, k2, 2) = 0
                nmas(k1, k2, 5) = 0
                nmas(k1, k2, 6) = 0

                ' Each dg1 load whose footprint (centre in columns 2–3, size in 5–6) holds the
                ' cell centre adds its own moments to this cell.
                For k3 = 0 To dg1.RowCount - 2
                    If s1j >= Val(dg1(2, k3).Value.ToString) - Val(dg1(5, k3).Value.ToString) / 2 And s1j <= Val(dg1(2, k3).Value.ToString) + Val(dg1(5, k3).Value.ToString) / 2 Then
                        If s2j >= Val(dg1(3, k3).Value.ToString) - Val(dg1(6, k3).Value.ToString) / 2 And s2j <= Val(dg1(3, k3).Value.ToString) + Val(dg1(6, k3).Value.ToString) / 2 Then
                            ' −1 in MO marks the first of two lookups, and the longer footprint
                            ' side is put in xi1.
                            MO = -1 : Mmax = -1
                            xi1 = Val(dg1(5, k3).Value.ToString)
                            xi2 = Val(dg1(6, k3).Value.ToString)
                            If xi2 > xi1 Then
                                xi1 = Val(dg1(6, k3).Value.ToString)
                                xi2 = Val(dg1(5, k3).Value.ToString)
                            End If
                            ' The sides are turned into multiples of l and capped at 12.2.
                            ' Example: 2000 × 1000 mm with l 1.1 gives xi1 1.82 and xi2 0.91.
                            xi1 = xi1 / l / 1000
                            xi2 = xi2 / l / 1000

                            If xi1 > 12.2 Then xi1 = 12.2
                            If xi2 > 12.2 Then xi2 = 12.2


101:
                            ' Each table holds its xi1 grid in row 0 and its xi2 grid in column 0.
                            ' The search finds the first node at or above the value and the
                            ' fraction of the interval below it; for example, 1.82 between 1.6 and
                            ' 2.0 gives 0.55. A table is used only if both fractions are positive;
                            ' otherwise nj2_2 to nj2_6 are tried in turn.
                            k_1 = -1 : k_2 = -1
                            For k5 = 2 To 39
                                If xi1 <= nj2_1(0, k5) Then
                                    k_1 = (xi1 - nj2_1(0, k5 - 1)) / (nj2_1(0, k5) - nj2_1(0, k5 - 1))
                                    Exit For
                                End If
                            Next
                            For k4 = 2 To 7
                                If xi2 <= nj2_1(k4, 0) Then
                                    k_2 = (xi2 - nj2_1(k4 - 1, 0)) / (nj2_1(k4, 0) - nj2_1(k4 - 1, 0))
                                    Exit For
                                End If
                            Next k4

                            ' Bilinear interpolation: s3 is taken along row k4 − 1 and s4 along
                            ' row k4, then the result lies between them by k_2. Example: 10 and 20
                            ' with k_1 0.25 give s3 = 12.5.
                            If k_1 > 0 And k_2 > 0 Then
                                s3 = nj2_1(k4 - 1, k5 - 1) - (nj2_1(k4 - 1, k5 - 1) - nj2_1(k4 - 1, k5)) * k_1
                                s4 = nj2_1(k4, k5 - 1) - (nj2_1(k4, k5 - 1) - nj2_1(k4, k5)) * k_1
                                Mmax = s3 - (s3 - s4) * k_2
                            Else


                                k_1 = -1 : k_2 = -1
                                For k5 = 2 To 33
                                    If xi1 <= nj2_2(0, k5) Then
                                        k_1 = (xi1 - nj2_2(0, k5 - 1)) / (nj2_2(0, k5) - nj2_2(0, k5 - 1))
                                        Exit For
                                    End If
                                Next

                                For k4 = 2 To 7
                                    If xi2 <= nj2_2(k4, 0) Then
                                        k_2 = (xi2 - nj2_2(k4 - 1, 0)) / (nj2_2(k4, 0) - nj2_2(k4 - 1, 0))
                                        Exit For
                                    End If
                                Next k4
                                If k_1 > 0 And k_2 > 0 Then
                                    s3 = nj2_2(k4 - 1, k5 - 1) - (nj2_2(k4 - 1, k5 - 1) - nj2_2(k4 - 1, k5)) * k_1
                                    s4 = nj2_2(k4, k5 - 1) - (nj2_2(k4, k5 - 1) - nj2_2(k4, k5)) * k_1
                                    Mmax = s3 - (s3 - s4) * k_2
                                Else
                                    k_1 = -1 : k_2 = -1
                                    For k5 = 2 To 27
                                        If xi1 <= nj2_3(0, k5) Then
                                            k_1 = (xi1 - nj2_3(0, k5 - 1)) / (nj2_3(0, k5) - nj2_3(0, k5 - 1))
                                            Exit For
                                        End If
                                    Next
                                    For k4 = 2 To 7
                                        If xi2 <= nj2_3(k4, 0) Then
                                            k_2 = (xi2 - nj2_3(k4 - 1, 0)) / (nj2_3(k4, 0) - nj2_3(k4 - 1, 0))
                                            Exit For
                                        End If
                                    Next k4
                                    If k_1 > 0 And k_2 > 0 Then
                                        s3 = nj2_3(k4 - 1, k5 - 1) - (nj2_3(k4 - 1, k5 - 1) - nj2_3(k4 - 1, k5)) * k_1
                                        s4 = nj2_3(k4, k5 - 1) - (nj2_3(k4, k5 - 1) - nj2_3(k4, k5)) * k_1
                                        Mmax = s3 - (s3 - s4) * k_2
                                    Else

                                        k_1 = -1 : k_2 = -1
                                        For k5 = 2 To 21
                                            If xi1 <= nj2_4(0, k5) Then
                                                k_1 = (xi1 - nj2_4(0, k5 - 1)) / (nj2_4(0, k5) - nj2_4(0, k5 - 1))
                                                Exit For
                                            End If
                                        Next
                                        For k4 = 2 To 7
                                            If xi2 <= nj2_4(k4, 0) Then
                                                k_2 = (xi2 - nj2_4(k4 - 1, 0)) / (nj2_4(k4, 0) - nj2_4(k4 - 1, 0))
                                                Exit For
                                            End If
                                        Next k4
                                        If k_1 > 0 And k_2 > 0 Then
                                            s3 = nj2_4(k4 - 1, k5 - 1) - (nj2_4(k4 - 1, k5 - 1) - nj2_4(k4 - 1, k5)) * k_1
                                            s4 = nj2_4(k4, k5 - 1) - (nj2_4(k4, k5 - 1) - nj2_4(k4, k5)) * k_1
                                            Mmax = s3 - (s3 - s4) * k_2
                                        Else

                                            k_1 = -1 : k_2 = -1
                                            For k5 = 2 To 15
                                                If xi1 <= nj2_5(0, k5) Then
                                                    k_1 = (xi1 - nj2_5(0, k5 - 1)) / (nj2_5(0, k5) - nj2_5(0, k5 - 1))
                                                    Exit For
                                                End If
                                            Next
                                            For k4 = 2 To 7
                                                If xi2 <= nj2_5(k4, 0) Then
                                                    k_2 = (xi2 - nj2_5(k4 - 1, 0)) / (nj2_5(k4, 0) - nj2_5(k4 - 1, 0))
                                                    Exit For
                                                End If
                                            Next k4

                                            If k_1 > 0 And k_2 > 0 Then
                                                s3 = nj2_5(k4 - 1, k5 - 1) - (nj2_5(k4 - 1, k5 - 1) - nj2_5(k4 - 1, k5)) * k_1
                                                s4 = nj2_5(k4, k5 - 1) - (nj2_5(k4, k5 - 1) - nj2_5(k4, k5)) * k_1
                                                Mmax = s3 - (s3 - s4) * k_2
                                            Else
                                                ' The last table, nj2_6, has a shorter xi1 grid and
                                                ' a longer xi2 grid, searched up to index 9.
                                                k_1 = -1 : k_2 = -1
                                                For k5 = 2 To 8
                                                    If xi1 <= nj2_6(0, k5) Then
                                                        k_1 = (xi1 - nj2_6(0, k5 - 1)) / (nj2_6(0, k5) - nj2_6(0, k5 - 1))
                                                        Exit For
                                                    End If
                                                Next
                                                For k4 = 2 To 9
                                                    If xi2 <= nj2_6(k4, 0) Then
                                                        k_2 = (xi2 - nj2_6(k4 - 1, 0)) / (nj2_6(k4, 0) - nj2_6(k4 - 1, 0))
                                                        Exit For
                                                    End If
                                                Next k4

                                                If k_1 > 0 And k_2 > 0 Then
                                                    s3 = nj2_6(k4 - 1, k5 - 1) - (nj2_6(k4 - 1, k5 - 1) - nj2_6(k4 - 1, k5)) * k_1
                                                    s4 = nj2_6(k4, k5 - 1) - (nj2_6(k4, k5 - 1) - nj2_6(k4, k5)) * k_1
                                                    Mmax = s3 - (s3 - s4) * k_2
                                                Else
                                                    ' When no table fits, both results are floored at 0
                                                    ' and the second lookup is skipped.
                                                    If Mmax < 0 Then Mmax = 0
                                                    If MO < 0 Then MO = 0
                                                    GoTo 2
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
78:
                            ' After the first lookup MO keeps its result, xi2 is set equal to xi1,
                            ' and the search repeats from label 101 to fill Mmax.
                            If MO < 0 Then
                                MO = Mmax
                                xi2 = xi1
                                Mmax = -1
                                GoTo 101
                            End If
2:
                            ' The raw footprint sides in millimetres decide which slot receives MO
                            ' and which receives Mmax.
                            xi1 = Val(dg1(5, k3).Value.ToString)
                            xi2 = Val(dg1(6, k3).Value.ToString)

                            ' Column 1 may hold a value and a factor separated by a bar. Val stops
                            ' at the bar, so "2.5|0.6" gives s5 2.5 and nj 0.6; without a bar nj
                            ' stays 1.
                            ns = Replace(dg1(1, k3).Value.ToString, ",", ".")
                            s5 = Val(ns) '' знач. распр. нагрузки

                            nj = 1
                            If InStr(ns, "|") > 0 Then
                                nj = Val(Microsoft.VisualBasic.Right(ns, Len(ns) - InStr(ns, "|")))
                            End If

                            '************ЗДЕСЬ НАЧАЛО
                            If xi1 >= xi2 Then nmas(k1, k2, 2) = nmas(k1, k2, 2) + MO * s5 * 0.001

                            If xi1 >= xi2 Then nmas(k1, k2, 1) = nmas(k1, k2, 1) + Mmax * s5 * 0.001

                            ' When the x side is not shorter, MO goes to My (slot 2) and Mmax to
                            ' Mx (slot 1); otherwise they swap. Each is multiplied by the load
                            ' value and 0.001, and slots 5 and 6 also take the factor nj.
                            If xi1 < xi2 Then nmas(k1, k2, 1) = nmas(k1, k2, 1) + MO * s5 * 0.001

                            If xi1 < xi2 Then nmas(k1, k2, 2) = nmas(k1, k2, 2) + Mmax * s5 * 0.001

                            If xi1 >= xi2 Then nmas(k1, k2, 6) = nmas(k1, k2, 6) + MO * s5 * nj * 0.001

                            If xi1 >= xi2 Then nmas(k1, k2, 5) = nmas(k1, k2, 5) + Mmax * s5 * nj * 0.001

                            If xi1 < xi2 Then nmas(k1, k2, 5) = nmas(k1, k2, 5) + MO * s5 * nj * 0.001

                            If xi1 < xi2 Then nmas(k1, k2, 6) = nmas(k1, k2, 6) + Mmax * s5 * nj * 0.001

                            ' s5 is reused as the cell area in m²; for example, 500 × 400 mm gives
                            ' 0.2.
                            s6 = (Val(List_x.Items.Item(k1 + 1).ToString) - Val(List_x.Items.Item(k1).ToString)) / 1000
                            s3 = (Val(List_y.Items.Item(k2 + 1).ToString) - Val(List_y.Items.Item(k2).ToString)) / 1000
                            s5 = s3 * s6

                            ' Column 7 times the area is summed into slot 3, and with nj also into
                            ' slot 7; these sums are what the second pass spreads to other cells.
                            ' Slot 4 keeps the last load row that covers the cell.
                            ns = Replace(dg1(7, k3).Value.ToString, ",", ".")
                            nmas(k1, k2, 3) = nmas(k1, k2, 3) + Val(ns) * s5
                            nmas(k1, k2, 7) = nmas(k1, k2, 7) + Val(ns) * nj * s5
                            nmas(k1, k2, 4) = k3
                        End If
                    End If
                Next k3
8:
            Next k2
        Next k1

        ' These defaults are set before the reinforcement cases. mo1 later scales positive sums,
        ' and moy scales zero or negative ones.
        mo1 = 1.5
        moy = 0.9

        ' mo1 follows the bottom mesh grade and CheckBox1, plus CheckBox2 at grade 2. Grade 0
        ' gives 1.5, or 1.2 with CheckBox1; grade 1 gives 1.2, or 1.0 with CheckBox1. Grade 2
        ' gives 1.5 with neither box, 1.2 with one and 1.0 with both.
        If k2j2 = 0 Then
            If CheckBox1.Checked Then
                mo1 = 1.2
            Else
                mo1 = 1.5
            End If
        End If
        If k2j2 = 1 Then
            If CheckBox1.Checked Then
                mo1 = 1#
            Else
                mo1 = 1.2
            End If
        End If
        If k2j2 = 2 Then
            If CheckBox1.Checked Or CheckBox2.Checked Then mo1 = 1.2
            If CheckBox1.Checked And CheckBox2.Checked Then mo1 = 1
            If CheckBox1.Checked = False And CheckBox2.Checked = False Then mo1 = 1.5
        End If


        ' moy is 0.75 when either box is checked, otherwise 0.9.
        If CheckBox1.Checked Or CheckBox2.Checked Then moy = 0.75
        If CheckBox1.Checked = False And CheckBox2.Checked = False Then moy = 0.9

        ' Psi1 and Psi3 keep these values as the upper ends of the distance taper used for type
        ' index 0.
        Psi1 = mo1
        Psi3 = moy

        ToolStripSeparator6.Visible = True
        ToolStripProgressBar1.Minimum = 0
        ' The maximum equals the last value of k1, so the bar is full on the last column.
        ToolStripProgressBar1.Maximum = List_x.Items.Count - 2
        ToolStripProgressBar1.Visible = True

        Dim b_nmas_not_0 As Boolean
        Dim k6, k7, k9 As Short
        Dim sx_, sy_ As Single

        ' n_podstil_G_srednee first sums the area of the slab cells in m².
        b_nmas_not_0 = True
        n_podstil_G_srednee = 0
        For k1 = 0 To List_x.Items.Count - 2

            ToolStripProgressBar1.Value = k1

            For k2 = 0 To List_y.Items.Count - 2
                ' Cells outside the slab get no moments and take no part in the extremes.
                If nmas(k1, k2, 0) < 0 Then

                    GoTo 80
                End If

                'вычисление средней величины собственного веса подстилающего слоя (12.01.2016)
                n_podstil_G_srednee = n_podstil_G_srednee + _
                    Math.Abs(Val(List_x.Items.Item(k1).ToString) - Val(List_x.Items.Item(k1 + 1).ToString)) / 1000 * _
                    Math.Abs(Val(List_y.Items.Item(k2).ToString) - Val(List_y.Items.Item(k2 + 1).ToString)) / 1000


                s1j = (Val(List_x.Items.Item(k1).ToString) + Val(List_x.Items.Item(k1 + 1).ToString)) / 2 + nx_delta
                s2j = (Val(List_y.Items.Item(k2).ToString) + Val(List_y.Items.Item(k2 + 1).ToString)) / 2 + ny_delta

                For k6 = 0 To List_x.Items.Count - 2
                    For k7 = 0 To List_y.Items.Count - 2

                        ' A source cell is skipped if it lies outside the slab or has a zero slot
                        ' 3. It is also skipped if it shares its load row with the target, whose
                        ' own effect the first pass already added, or if it is the target itself.
                        If nmas(k6, k7, 0) < 0 Then GoTo 800

                        If nmas(k6, k7, 3) = 0 Then GoTo 800 ' пропускать клетки с нулевой незасыпкой

                        If (nmas(k1, k2, 4) = nmas(k6, k7, 4)) And (nmas(k6, k7, 4) >= 0) Then GoTo 800 ' не вычислять для клеток по одной незасыпке

                        If (k1 = k6) And (k2 = k7) Then GoTo 800

                        s1jmax = (Val(List_x.Items.Item(k6).ToString) + Val(List_x.Items.Item(k6 + 1).ToString)) / 2 + nx_delta
                        s2jmax = (Val(List_y.Items.Item(k7).ToString) + Val(List_y.Items.Item(k7 + 1).ToString)) / 2 + ny_delta

                        ' These are the centre distances between target and source in multiples of
                        ' l. A source beyond 6 in both directions is skipped.
                        xi2 = Math.Abs(s2j - s2jmax) / l / 1000
                        xi1 = Math.Abs(s1j - s1jmax) / l / 1000
                        ' чтобы зря не вычислять
                        If xi1 > 6 And xi2 > 6 Then GoTo 800

                        ' −1000 marks the first lookup. It stays in Mmax if no table matches.
                        MO = -1000 : Mmax = -1000

54:
                        ' A table counts as found when both searches stopped early. A For loop
                        ' that runs out leaves its counter one past the bound, for example k5 = 25
                        ' after 2 To 24, so k5 <= 24 And k4 <= 7 means both matched. The tables
                        ' nj1_1 to nj1_11 are tried in turn.
                        k_1 = -1 : k_2 = -1
                        For k5 = 2 To 24
                            If xi1 <= nj1_1(0, k5) Then
                                k_1 = (xi1 - nj1_1(0, k5 - 1)) / (nj1_1(0, k5) - nj1_1(0, k5 - 1))
                                Exit For
                            End If
                        Next
                        For k4 = 2 To 7
                            If xi2 <= nj1_1(k4, 0) Then
                                k_2 = (xi2 - nj1_1(k4 - 1, 0)) / (nj1_1(k4, 0) - nj1_1(k4 - 1, 0))
                                Exit For
                            End If
                        Next k4

                        If k5 <= 24 And k4 <= 7 Then
                            s3 = nj1_1(k4 - 1, k5 - 1) - (nj1_1(k4 - 1, k5 - 1) - nj1_1(k4 - 1, k5)) * k_1
                            s4 = nj1_1(k4, k5 - 1) - (nj1_1(k4, k5 - 1) - nj1_1(k4, k5)) * k_1
                            Mmax = s3 - (s3 - s4) * k_2
                        Else


                            k_1 = -1 : k_2 = -1
                            For k5 = 2 To 24
                                If xi1 <= nj1_2(0, k5) Then
                                    k_1 = (xi1 - nj1_2(0, k5 - 1)) / (nj1_2(0, k5) - nj1_2(0, k5 - 1))
                                    Exit For
                                End If
                            Next
                            For k4 = 2 To 7
                                If xi2 <= nj1_2(k4, 0) Then
                                    k_2 = (xi2 - nj1_2(k4 - 1, 0)) / (nj1_2(k4, 0) - nj1_2(k4 - 1, 0))
                                    Exit For
                                End If
                            Next k4

                            If k5 <= 24 And k4 <= 7 Then
                                s3 = nj1_2(k4 - 1, k5 - 1) - (nj1_2(k4 - 1, k5 - 1) - nj1_2(k4 - 1, k5)) * k_1
                                s4 = nj1_2(k4, k5 - 1) - (nj1_2(k4, k5 - 1) - nj1_2(k4, k5)) * k_1
                                Mmax = s3 - (s3 - s4) * k_2
                            Else

                                k_1 = -1 : k_2 = -1
                                For k5 = 2 To 25
                                    If xi1 <= nj1_3(0, k5) Then
                                        k_1 = (xi1 - nj1_3(0, k5 - 1)) / (nj1_3(0, k5) - nj1_3(0, k5 - 1))
                                        Exit For
                                    End If
                                Next
                                For k4 = 2 To 7
                                    If xi2 <= nj1_3(k4, 0) Then
                                        k_2 = (xi2 - nj1_3(k4 - 1, 0)) / (nj1_3(k4, 0) - nj1_3(k4 - 1, 0))
                                        Exit For
                                    End If
                                Next k4

                                If k5 <= 25 And k4 <= 7 Then
                                    s3 = nj1_3(k4 - 1, k5 - 1) - (nj1_3(k4 - 1, k5 - 1) - nj1_3(k4 - 1, k5)) * k_1
                                    s4 = nj1_3(k4, k5 - 1) - (nj1_3(k4, k5 - 1) - nj1_3(k4, k5)) * k_1
                                    Mmax = s3 - (s3 - s4) * k_2
                                Else
                                    k_1 = -1 : k_2 = -1
                                    For k5 = 2 To 23
                                        If xi1 <= nj1_4(0, k5) Then
                                            k_1 = (xi1 - nj1_4(0, k5 - 1)) / (nj1_4(0, k5) - nj1_4(0, k5 - 1))
                                            Exit For
                                        End If
                                    Next
                                    For k4 = 2 To 7
                                        If xi2 <= nj1_4(k4, 0) Then
                                            k_2 = (xi2 - nj1_4(k4 - 1, 0)) / (nj1_4(k4, 0) - nj1_4(k4 - 1, 0))
                                            Exit For
                                        End If
                                    Next k4

                                    If k5 <= 23 And k4 <= 7 Then
                                        s3 = nj1_4(k4 - 1, k5 - 1) - (nj1_4(k4 - 1, k5 - 1) - nj1_4(k4 - 1, k5)) * k_1
                                        s4 = nj1_4(k4, k5 - 1) - (nj1_4(k4, k5 - 1) - nj1_4(k4, k5)) * k_1
                                        Mmax = s3 - (s3 - s4) * k_2
                                    Else

                                        k_1 = -1 : k_2 = -1
                                        For k5 = 2 To 23
                                            If xi1 <= nj1_5(0, k5) Then
                                                k_1 = (xi1 - nj1_5(0, k5 - 1)) / (nj1_5(0, k5) - nj1_5(0, k5 - 1))
                                                Exit For
                                            End If
                                        Next
                                        For k4 = 2 To 7
                                            If xi2 <= nj1_5(k4, 0) Then
                                                k_2 = (xi2 - nj1_5(k4 - 1, 0)) / (nj1_5(k4, 0) - nj1_5(k4 - 1, 0))
                                                Exit For
                                            End If
                                        Next k4

                                        If k5 <= 23 And k4 <= 7 Then
                                            s3 = nj1_5(k4 - 1, k5 - 1) - (nj1_5(k4 - 1, k5 - 1) - nj1_5(k4 - 1, k5)) * k_1
                                            s4 = nj1_5(k4, k5 - 1) - (nj1_5(k4, k5 - 1) - nj1_5(k4, k5)) * k_1
                                            Mmax = s3 - (s3 - s4) * k_2
                                        Else

                                            k_1 = -1 : k_2 = -1
                                            For k5 = 2 To 23
                                                If xi1 <= nj1_6(0, k5) Then
                                                    k_1 = (xi1 - nj1_6(0, k5 - 1)) / (nj1_6(0, k5) - nj1_6(0, k5 - 1))
                                                    Exit For
                                                End If
                                            Next
                                            For k4 = 2 To 7
                                                If xi2 <= nj1_6(k4, 0) Then
                                                    k_2 = (xi2 - nj1_6(k4 - 1, 0)) / (nj1_6(k4, 0) - nj1_6(k4 - 1, 0))
                                                    Exit For
                                                End If
                                            Next k4

                                            If k5 <= 23 And k4 <= 7 Then
                                                s3 = nj1_6(k4 - 1, k5 - 1) - (nj1_6(k4 - 1, k5 - 1) - nj1_6(k4 - 1, k5)) * k_1
                                                s4 = nj1_6(k4, k5 - 1) - (nj1_6(k4, k5 - 1) - nj1_6(k4, k5)) * k_1
                                                Mmax = s3 - (s3 - s4) * k_2
                                            Else

                                                k_1 = -1 : k_2 = -1
                                                For k5 = 2 To 21
                                                    If xi1 <= nj1_7(0, k5) Then
                                                        k_1 = (xi1 - nj1_7(0, k5 - 1)) / (nj1_7(0, k5) - nj1_7(0, k5 - 1))
                                                        Exit For
                                                    End If
                                                Next
                                                For k4 = 2 To 7
                                                    If xi2 <= nj1_7(k4, 0) Then
                                                        k_2 = (xi2 - nj1_7(k4 - 1, 0)) / (nj1_7(k4, 0) - nj1_7(k4 - 1, 0))
                                                        Exit For
                                                    End If
                                                Next k4

                                                If k5 <= 21 And k4 <= 7 Then
                                                    s3 = nj1_7(k4 - 1, k5 - 1) - (nj1_7(k4 - 1, k5 - 1) - nj1_7(k4 - 1, k5)) * k_1
                                                    s4 = nj1_7(k4, k5 - 1) - (nj1_7(k4, k5 - 1) - nj1_7(k4, k5)) * k_1
                                                    Mmax = s3 - (s3 - s4) * k_2
                                                Else
                                                    k_1 = -1 : k_2 = -1
                                                    For k5 = 2 To 25
                                                        If xi1 <= nj1_8(0, k5) Then
                                                            k_1 = (xi1 - nj1_8(0, k5 - 1)) / (nj1_8(0, k5) - nj1_8(0, k5 - 1))
                                                            Exit For
                                                        End If
                                                    Next
                                                    For k4 = 2 To 7
                                                        If xi2 <= nj1_8(k4, 0) Then
                                                            k_2 = (xi2 - nj1_8(k4 - 1, 0)) / (nj1_8(k4, 0) - nj1_8(k4 - 1, 0))
                                                            Exit For
                                                        End If
                                                    Next k4

                                                    If k5 <= 25 And k4 <= 7 Then
                                                        s3 = nj1_8(k4 - 1, k5 - 1) - (nj1_8(k4 - 1, k5 - 1) - nj1_8(k4 - 1, k5)) * k_1
                                                        s4 = nj1_8(k4, k5 - 1) - (nj1_8(k4, k5 - 1) - nj1_8(k4, k5)) * k_1
                                                        Mmax = s3 - (s3 - s4) * k_2
                                                    Else

                                                        k_1 = -1 : k_2 = -1
                                                        For k5 = 2 To 24
                                                            If xi1 <= nj1_9(0, k5) Then
                                                                k_1 = (xi1 - nj1_9(0, k5 - 1)) / (nj1_9(0, k5) - nj1_9(0, k5 - 1))
                                                                Exit For
                                                            End If
                                                        Next
                                                        For k4 = 2 To 7
                                                            If xi2 <= nj1_9(k4, 0) Then
                                                                k_2 = (xi2 - nj1_9(k4 - 1, 0)) / (nj1_9(k4, 0) - nj1_9(k4 - 1, 0))
                                                                Exit For
                                                            End If
                                                        Next k4

                                                        If k5 <= 24 And k4 <= 7 Then
                                                            s3 = nj1_9(k4 - 1, k5 - 1) - (nj1_9(k4 - 1, k5 - 1) - nj1_9(k4 - 1, k5)) * k_1
                                                            s4 = nj1_9(k4, k5 - 1) - (nj1_9(k4, k5 - 1) - nj1_9(k4, k5)) * k_1
                                                            Mmax = s3 - (s3 - s4) * k_2
                                                        Else
                                                            k_1 = -1 : k_2 = -1
                                                            For k5 = 2 To 24
                                                                If xi1 <= nj1_10(0, k5) Then
                                                                    k_1 = (xi1 - nj1_10(0, k5 - 1)) / (nj1_10(0, k5) - nj1_10(0, k5 - 1))
                                                                    Exit For
                                                                End If
                                                            Next
                                                            For k4 = 2 To 7
                                                                If xi2 <= nj1_10(k4, 0) Then
                                                                    k_2 = (xi2 - nj1_10(k4 - 1, 0)) / (nj1_10(k4, 0) - nj1_10(k4 - 1, 0))
                                                                    Exit For
                                                                End If
                                                            Next k4

                                                            If k5 <= 24 And k4 <= 7 Then
                                                                s3 = nj1_10(k4 - 1, k5 - 1) - (nj1_10(k4 - 1, k5 - 1) - nj1_10(k4 - 1, k5)) * k_1
                                                                s4 = nj1_10(k4, k5 - 1) - (nj1_10(k4, k5 - 1) - nj1_10(k4, k5)) * k_1
                                                                Mmax = s3 - (s3 - s4) * k_2
                                                            Else
                                                                k_1 = -1 : k_2 = -1
                                                                For k5 = 2 To 14
                                                                    If xi1 <= nj1_11(0, k5) Then
                                                                        k_1 = (xi1 - nj1_11(0, k5 - 1)) / (nj1_11(0, k5) - nj1_11(0, k5 - 1))
                                                                        Exit For
                                                                    End If
                                                                Next
                                                                For k4 = 2 To 7
                                                                    If xi2 <= nj1_11(k4, 0) Then
                                                                        k_2 = (xi2 - nj1_11(k4 - 1, 0)) / (nj1_11(k4, 0) - nj1_11(k4 - 1, 0))
                                                                        Exit For
                                                                    End If
                                                                Next k4

                                                                If k5 <= 14 And k4 <= 7 Then
                                                                    s3 = nj1_11(k4 - 1, k5 - 1) - (nj1_11(k4 - 1, k5 - 1) - nj1_11(k4 - 1, k5)) * k_1
                                                                    s4 = nj1_11(k4, k5 - 1) - (nj1_11(k4, k5 - 1) - nj1_11(k4, k5)) * k_1
                                                                    Mmax = s3 - (s3 - s4) * k_2
                                                                Else
                                                                End If

                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

801:
                        ' After the first lookup MO takes its result, or 0 if nothing matched. xi1
                        ' and xi2 are then swapped, using Mmax as a temporary, and the lookup
                        ' repeats. Mmax ends with the value for the exchanged distances, or 0.
                        If MO < -900 Then
                            MO = Mmax : If MO <= -900 Then MO = 0
                            Mmax = xi1 : xi1 = xi2 : xi2 = Mmax
                            Mmax = 0


                            GoTo 54
                        End If
                        ' MO times the source's slot 3 adds to My, and Mmax adds to Mx. Slot 7
                        ' feeds the long-term slots 6 and 5 in the same way.
                        nmas(k1, k2, 2) = nmas(k1, k2, 2) + MO * nmas(k6, k7, 3) * 0.001
                        nmas(k1, k2, 6) = nmas(k1, k2, 6) + MO * nmas(k6, k7, 7) * 0.001

                        nmas(k1, k2, 1) = nmas(k1, k2, 1) + Mmax * nmas(k6, k7, 3) * 0.001
                        nmas(k1, k2, 5) = nmas(k1, k2, 5) + Mmax * nmas(k6, k7, 7) * 0.001

                        ' This is already set before the pass and never cleared, so every slab
                        ' cell takes part in the extremes below.
                        b_nmas_not_0 = True

                        ' For type index 0 the factors are tapered by distance to the region
                        ' edges. MO and Mmax are reused here as the source cell's x and y widths,
                        ' rounded to whole millimetres.
                        If ToolStripDropDownButton1.SelectedIndex = 0 Then
                            '*****
                            MO = CInt(Math.Abs(Val(List_x.Items.Item(k6).ToString) - Val(List_x.Items.Item(k6 + 1).ToString)))
                            Mmax = CInt(Math.Abs(Val(List_y.Items.Item(k7).ToString) - Val(List_y.Items.Item(k7 + 1).ToString)))

                            ' MOpr starts at 1.2·l and drops to the least clearance from the
                            ' target centre, less half the source width, to any region edge.
                            ' Cutouts contribute the same 0 or 1 flag as in the earlier check.
                            MOpr = 1.2 * l
                            'предельное расстояние до границы опоры
                            '17.07.2020, сделано аналогично плите
                            For k9 = 0 To dg2.RowCount - 2
                                If dg2(3, k9).Value <> "Вырез в плите" Then
                                    sx_ = Val(dg2(4, k9).Value) / 2 - Math.Abs(s1j - Val(dg2(1, k9).Value)) - MO / 2
                                    zn = sx_ / 1000
                                    If MOpr > zn Then MOpr = zn

                                    sy_ = Val(dg2(5, k9).Value) / 2 - Math.Abs(s2j - Val(dg2(2, k9).Value)) - Mmax / 2
                                    zn = sy_ / 1000
                                    If MOpr > zn Then MOpr = zn
                                Else
                                    sx_ = Math.Abs(s1j - Val(dg2(1, k9).Value)) - Val(dg2(4, k9).Value) / 2 - MO / 2
                                    zn = sx_ / 1000
                                    If MOpr > zn Then MOpr = zn

                                    sy_ = Math.Abs(s2j - Val(dg2(2, k9).Value)) - Val(dg2(5, k9).Value) / 2 - Mmax / 2
                                    zn = -sy_ / 1000
                                    If ((-zn) < 1.2 * l) = True Then zn = 1 Else zn = 0
                                    If MOpr > zn Then MOpr = zn
                                End If
                            Next
                            ' The taper is linear: a clearance of 0 gives Psi1 and Psi3, and 1.2·l
                            ' gives 1 and 0.45. Example: l 1.1 and MOpr 0.33 give a fraction of
                            ' 0.75, so mo1 = 1.375 from 1.5 and moy = 0.7875 from 0.9. A negative
                            ' clearance pushes the factors past Psi1 and Psi3.
                            If MOpr <= 1.2 * l Then
                                mo1 = 1 + (Psi1 - 1) * (1.2 * l - MOpr) / (1.2 * l)
                                moy = 0.45 + (Psi3 - 0.45) * (1.2 * l - MOpr) / (1.2 * l)
                            Else
                                mo1 = 1
                                moy = 0.45
                            End If
                        End If
800:
                    Next k7
                Next k6

                ' Positive sums are multiplied by mo1, zero or negative sums by moy. For type
                ' index 0 these are the values left by the last source cell that reached the
                ' taper, so they carry over between target cells.
                If nmas(k1, k2, 1) > 0 Then
                    nmas(k1, k2, 1) = nmas(k1, k2, 1) * mo1
                Else
                    nmas(k1, k2, 1) = nmas(k1, k2, 1) * moy
                End If
                If nmas(k1, k2, 2) > 0 Then
                    nmas(k1, k2, 2) = nmas(k1, k2, 2) * mo1
                Else
                    nmas(k1, k2, 2) = nmas(k1, k2, 2) * moy
                End If
                If nmas(k1, k2, 5) > 0 Then
                    nmas(k1, k2, 5) = nmas(k1, k2, 5) * mo1
                Else
                    nmas(k1, k2, 5) = nmas(k1, k2, 5) * moy
                End If
                If nmas(k1, k2, 6) > 0 Then
                    nmas(k1, k2, 6) = nmas(k1, k2, 6) * mo1
                Else
                    nmas(k1, k2, 6) = nmas(k1, k2, 6) * moy
                End If
                '*****O
                If b_nmas_not_0 Then


                    ' The first slab cell seeds every extreme, and later cells widen them. nmax
                    ' and nmin span both Mx and My.
                    If k_otv = False Then
                        k_otv = True
                        nmx_max = nmas(k1, k2, 1)
                        nmx_min = nmas(k1, k2, 1)
                        nmy_max = nmas(k1, k2, 2)
                        nmy_min = nmas(k1, k2, 2)

                        nmx_max_dl = nmas(k1, k2, 5)
                        nmx_min_dl = nmas(k1, k2, 5)
                        nmy_max_dl = nmas(k1, k2, 6)
                        nmy_min_dl = nmas(k1, k2, 6)

                        nmax = nmas(k1, k2, 1)
                        If nmas(k1, k2, 2) > nmax Then nmax = nmas(k1, k2, 2)
                        nmin = nmas(k1, k2, 1)
                        If nmas(k1, k2, 2) < nmin Then nmin = nmas(k1, k2, 2)
                    Else
                        If nmx_max < nmas(k1, k2, 1) Then nmx_max = nmas(k1, k2, 1)
                        If nmx_min > nmas(k1, k2, 1) Then nmx_min = nmas(k1, k2, 1)
                        If nmy_max < nmas(k1, k2, 2) Then nmy_max = nmas(k1, k2, 2)
                        If nmy_min > nmas(k1, k2, 2) Then nmy_min = nmas(k1, k2, 2)

                        If nmx_max_dl < nmas(k1, k2, 5) Then nmx_max_dl = nmas(k1, k2, 5)
                        If nmx_min_dl > nmas(k1, k2, 5) Then nmx_min_dl = nmas(k1, k2, 5)
                        If nmy_max_dl < nmas(k1, k2, 6) Then nmy_max_dl = nmas(k1, k2, 6)
                        If nmy_min_dl > nmas(k1, k2, 6) Then nmy_min_dl = nmas(k1, k2, 6)

                        If nmas(k1, k2, 1) > nmax Then nmax = nmas(k1, k2, 1)
                        If nmas(k1, k2, 1) < nmin Then nmin = nmas(k1, k2, 1)
                        If nmas(k1, k2, 2) > nmax Then nmax = nmas(k1, k2, 2)
                        If nmas(k1, k2, 2) < nmin Then nmin = nmas(k1, k2, 2)
                    End If
                End If
80:
            Next k2
        Next k1
6771:

        'вычисление средней величины собственного веса подстилающего слоя (12.01.2016)
        l0 = 0
        ' l0 now sums the load value of every dg1 row, meaning the number before any bar.
        For k1 = 0 To dg1.RowCount - 2
            l0 = l0 + Val(Replace(dg1(1, k1).Value, ",", "."))
        Next k1

        ' The total load is divided by the slab area, or left at 0 if there was no slab cell, and
        ' then 2.4 times the thickness in metres is added. Example: 30 over 100 m² with 150 mm
        ' gives 0.3 + 0.36 = 0.66.
        If Not n_podstil_G_srednee = 0 Then n_podstil_G_srednee = l0 / n_podstil_G_srednee
        n_podstil_G_srednee = n_podstil_G_srednee + 2.4 * Val(TextBox1.Text) / 1000

        ' On the first result, or when a report is wanted, i_ris becomes 1 and the two buttons
        ' take the images of ToolStripButton16 and ToolStripButton15.
        If i_ris = 0 Or b_otchet Then
            i_ris = 1
            ToolStripButton12.Image = ToolStripButton16.Image
            ToolStripButton13.Image = ToolStripButton15.Image
        End If

        ToolStripSeparator6.Visible = False
        ToolStripProgressBar1.Visible = False

        dg1.Visible = False
        pic1.Visible = True
        dg2.Visible = False
        rtb1.Visible = False

        ' b_tab is raised before ris() is called again with the filled nmas.
        b_tab = True

        ris()
        ' The report is built as a header from the inputs, then sTck, then the eight extremes with
        ' up to five decimals.
        If b_otchet Then
            rtb1.Clear()
            ns = ""
            ns = "Расчет усилий в подстилающем слое пола по СП29.13330.2011 Приложение Ж" & vbCrLf & vbCrLf
            ns = ns & "Исходные данные:" & vbCrLf
            ns = ns & ToolStripDropDownButton1.Text & vbCrLf
            ns = ns & "Расчетный коэффициент постели грунтового основания Ks = " & TextBox4.Text & "MH/м3" & vbCrLf
            If CheckBox1.Checked Then ns = ns & "Под плитой бетонная подготовка толщиной не менее 100мм из бетона класса не ниже В15" & vbCrLf
            If CheckBox2.Checked Then ns = ns & "Расчет выполнен с учетом армирования соединений швов" & vbCrLf
            If CheckBox4.Checked Then ns = ns & "Расчет выполнен с учетом продолжительного действия нагрузок" & vbCrLf
            If CheckBox5.Checked Then ns = ns & "Расчет выполнен с учетом наличия трещин" & vbCrLf

            ns = ns & "Толщина плиты h = " & TextBox1.Text & "мм" & vbCrLf
            If Combo22.SelectedIndex > 0 Then
                ns = ns & "Верхняя сетка : d = " & Combo22.Text & ", шаг " & TextBox2.Text & "мм, Rs = " & Combo2.Text & "кг/см2" & vbCrLf
                ' Grade 1 means a ratio at or below 0.001, which the report describes as
                ' constructive.
                If k2j1 = 1 Then ns = ns & "Процент армирования менее 0.1%, учитывается как конструктивная" & vbCrLf
            Else
                ns = ns & "Верхняя сетка не устанавливается" & vbCrLf
            End If
            If Combo33.SelectedIndex > 0 Then
                ns = ns & "Нижняя сетка : d = " & Combo33.Text & ", шаг " & TextBox3.Text & "мм, Rs = " & Combo3.Text & "кг/см2" & vbCrLf
                If k2j2 = 1 Then ns = ns & "Процент армирования менее 0.1%, учитывается как конструктивная" & vbCrLf
            Else
                ns = ns & "Нижняя сетка не устанавливается" & vbCrLf
            End If

            ' Rb,ser and Eb are printed from the same balka fields that fed Eb1 above.
            ns = ns & "Значение Rb,ser = " & Format(Val(balka.Text22.Text), "0") & "кг/см2" & vbCrLf
            ns = ns & "Начальный модуль упругости бетона Eb = " & balka.Text20.Text & "кг/см2" & vbCrLf & vbCrLf

            ns = ns & "Расчет:" & vbCrLf
            ns = ns & sTck & vbCrLf
            ns = ns & "Максимальный Мх = " & Format(nmx_max, "0.0####") & "тм" & vbCrLf
            ns = ns & "Максимальный Мy = " & Format(nmy_max, "0.0####") & "тм" & vbCrLf

            ns = ns & "Минимальный Мх = " & Format(nmx_min, "0.0####") & "тм" & vbCrLf
            ns = ns & "Минимальный Мy = " & Format(nmy_min, "0.0####") & "тм" & vbCrLf

            ns = ns & "Максимальный длительный Мх = " & Format(nmx_max_dl, "0.0####") & "тм" & vbCrLf
            ns = ns & "Максимальный длительный Мy = " & Format(nmy_max_dl, "0.0####") & "тм" & vbCrLf

            ns = ns & "Минимальный длительный Мх = " & Format(nmx_min_dl, "0.0####") & "тм" & vbCrLf
            ns = ns & "Минимальный длительный Мy = " & Format(nmy_min_dl, "0.0####") & "тм" & vbCrLf

            rtb1.Text = ns
            ' pic1's image goes on the clipboard and is set again up to three times while the
            ' clipboard shows no image; bufer() is called on the third try.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(pic1.Image)
            k_bufer = 0
            While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(pic1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While
            ' InStr is 1-based and SelectionStart is 0-based, so k6 + 16 is one position past the
            ' 16-character heading, and the picture is pasted there.
            k6 = InStr(1, rtb1.Text, "Усилия Мх, тм/м:")
            Me.rtb1.SelectionStart = k6 + 16
            rtb1.SelectionLength = 0
            rtb1.Paste()
            ' The ToolStripButton13 handler runs before pic1 is copied again for the My heading.
            ' That heading is searched after the first paste, so its position already accounts for
            ' the inserted picture.
            Call ToolStripButton13_Click(ToolStripButton13, New System.EventArgs())
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(pic1.Image)
            k_bufer = 0
            While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(pic1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While
            k6 = InStr(1, rtb1.Text, "Усилия Му, тм/м:")
            Me.rtb1.SelectionStart = k6 + 16
            rtb1.SelectionLength = 0
            rtb1.Paste()
            My.Computer.Clipboard.Clear()
            ' b_otchet is cleared so the next run skips the report, and only rtb1 stays visible.
            b_otchet = False
            rtb1.Visible = True
            dg1.Visible = False
            pic1.Visible = False
            dg2.Visible = False
        End If

        ' Module1.b_pole is set only when the handler reaches this point.
        Module1.b_pole = True
55:
        On Error GoTo 0
        ' b_ris ends lowered, as it was after the first ris() call.
        b_ris = False

    End Sub

End Class
End Namespace
