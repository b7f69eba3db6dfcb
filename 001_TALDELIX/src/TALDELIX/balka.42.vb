' Computes, for the shape chosen on Toolbar4, the width qared1 and the coefficient jkit for
' indentation, using Text1 values scaled by 100. Each shape button is tested by a separate If, so
' later matches overwrite earlier ones; kit_13 appends jkit to Form3.R1 when kot is 1.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form
    Private Sub dvut_a()

        'Расчет ширины прямоугольной рабочей зоны между выступами при работе на вдавливание
        If _Toolbar4_Button1.Checked = True Then Exit Sub      'Сферический выступ(рисунок 1) 
        If _Toolbar4_Button2.Checked = True Then qared1 = (jb * jh1) + (Val(Text1(1).Text) * 100 * jh0) + jb_ * jhf     'Сложный выступ(рисунок 2) 
        If _Toolbar4_Button3.Checked = True Then qared1 = (Val(Text1(1).Text) * 100 * jh0) + jb_ * jhf      'Т-образный выступ(рисунок 3) 
        If _Toolbar4_Button4.Checked = True Then qared1 = jb * ((Val(Text1(0).Text) * 100) - jh0) + (Val(Text1(1).Text) * 100 * jh0)       'Прямоугольный выступ(рисунок 4)    

    End Sub

    Private Sub kit_13()
        'Расчет коэф. Y при работе на вдавливание
        jkit = 0
        If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True Then jkit = 1.3
        qh = Val(Text1(0).Text) * 100
        If _Toolbar4_Button2.Checked = True Then
            ' Equal widths and heights select table 20, and the GoTo skips tables 21 to 23 so they
            ' cannot overwrite the result.
            If jb = jb_ And jh1 = jhf Then         'таблица №20
                If jb / qb <= 2 Then jkit = 1.3
                If jb / qb > 2 And jb / qb <= 6 Then jkit = 1.25
                If jhf / qh >= 0.2 And jb / qb > 6 Then jkit = 1.25
                If jhf / qh < 0.2 And jb / qb > 6 And jb / qb <= 15 Then jkit = 1.2
                If jhf / qh < 0.2 And jb / qb > 15 Then jkit = 1.15
                If jkit = 0 Then jkit = 1.15
                GoTo a
            End If

            ' The three jb_/qb ranges do not overlap, so only one of tables 21 to 23 applies.
            If jb_ / qb <= 3 Then                  'таблица №21
                If jb / qb <= 2 Then jkit = 1.3
                If jb / qb > 2 And jb / qb <= 6 Then jkit = 1.25
                If jb / qb > 6 And jhf / qh > 0.1 Then jkit = 1.25
                If jkit = 0 Then jkit = 1.25
            End If

            If jb_ / qb > 3 And jb_ / qb < 8 Then
                If jb / qb <= 4 Then jkit = 1.25      'таблица №22
                If jb / qb > 4 And jhf / qh >= 0.2 Then jkit = 1.25
                If jb / qb > 4 And jhf / qh < 0.2 Then jkit = 1.2
                If jkit = 0 Then jkit = 1.2
            End If

            If jb_ / qb >= 8 Then                   'таблица №23
                If jhf / qh > 0.3 Then jkit = 1.35
                If jhf / qh <= 0.3 Then jkit = 1.3
                If jkit = 0 Then jkit = 1.3
            End If
        End If
        If _Toolbar4_Button4.Checked = True Then
            If jb / qb <= 2 Then jkit = 1.25     'таблица №19
            If jb / qb > 2 And jhf / qh >= 0.2 Then jkit = 1.25
            If jb / qb > 2 And jhf / qh < 0.2 Then jkit = 1.2
            If jkit = 0 Then jkit = 1.2
        End If
a:
        If kot = 1 Then
            Form3.R1.Text = Form3.R1.Text & "Коэффициент Y = " & Format(jkit, "0.00") & vbNewLine
        End If
    End Sub
End Class
End Namespace
