' Holds the beam-section calculation steps for the balka form, all working through shared
' form-level fields and controls. One routine interpolates a value from the three-dimensional
' table inyst1. One computes a compressed-zone height and writes it to the report. One reports
' that the section fails. The last finishes the input summary, re-runs the active reinforcement
' command, checks bar clearance and then draws.
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Interpolates twice in inyst1. Column 11 holds qzslr breakpoints for rows 1 to 6, and columns
    ''' 0 to 10 hold values at qtpr steps of 100. If qzslr or qtpr falls outside the table, i1_trans
    ''' keeps its old value.
    ''' </summary>
    Private Sub sub_3939()
        If isluch = 1 Then
            qzslr = Val(Text1(20).Text) * 10
        End If
        If isluch = 2 Then
            qzslr = i_tpr
        End If
        ' Example: qtpr = 250 selects i = 200, so columns 2 and 3 are used.
        For i = 0 To 1000 Step 100
            If qtpr >= i And qtpr < i + 100 Then
                For j = 1 To 5
                    If qzslr >= inyst1(i1_trans, j, 11) And qzslr < inyst1(i1_trans, j + 1, 11) Then
                        ' All three variables are Integer, so each interpolated result is rounded
                        ' when it is assigned.
                        Dim I1, I2, i3 As Integer
                        I1 = inyst1(i1_trans, j, i / 100)
                        I2 = inyst1(i1_trans, j + 1, i / 100)
                        I1 = I1 + (I2 - I1) * (qzslr - inyst1(i1_trans, j, 11)) / (inyst1(i1_trans, j + 1, 11) - inyst1(i1_trans, j, 11))
                        i3 = inyst1(i1_trans, j, i / 100 + 1)
                        I2 = inyst1(i1_trans, j + 1, i / 100 + 1)
                        i3 = i3 + (I2 - i3) * (qzslr - inyst1(i1_trans, j, 11)) / (inyst1(i1_trans, j + 1, 11) - inyst1(i1_trans, j, 11))
                        ' This second interpolation works along qtpr. With I1 = 10, i3 = 20 and
                        ' qtpr = 250, the result is 10 + 10·50/100 = 15, and it replaces the row
                        ' index used above.
                        i1_trans = I1 + (i3 - I1) * (qtpr - i) / 100
                        Exit For
                    End If
                Next
            End If
        Next i
    End Sub

    Private Sub nemetal()
        ' Runs only when ktra = 1 and the relative zone height qrx/qh0 exceeds qsr.
        If ktra = 1 And qrx / qh0 > qsr Then
            Dim Eb2, a2, mf As Double
            Eb2 = qrb / Val(hthy(2).Text)
            a2 = les / Eb2
            mf = qfaf / qb / qh0
            ' This is the positive root of X² + mf·a2·h0·X − mf·a2·k·h0² = 0, where k is read from
            ' hthy(4).
            qrx3 = Math.Sqrt((0.5 * mf * a2 * qh0) ^ 2 + mf * a2 * Val(hthy(4).Text) * qh0 ^ 2) - 0.5 * mf * a2 * qh0
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Eb2 = Rb/" & Format(Val(hthy(2).Text), "0.0000") & " = " + Format(Eb2, "0") & "кг/см2" + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "a2 = Es/Eb2 = " + Format(a2, "0.000##") + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "mf = As/b/h0 = " + Format(mf, "0.000##") + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "При X/h0>Er проверку прочности выполняем по формуле 8.4, подставив в формулу значение Х, вычисленное по формуле (6.7а) СП 295.1325800.2017:" & s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Х = корень((0.5*mf*a2*h0*h0)^2+mf*a2*" + Format(Val(hthy(4).Text), "0.0000") + "*h0*h0)-0.5*mf*a2*h0" + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны сечения для расчета Mult, Х = " + Format(qrx3, "0.0####") + "см" + s13
            ' Text5 gets this line even when the report (kot) is off.
            Text5.Text = Text5.Text + "Высота сжатой зоны сечения для расчета Mult, Х = " + Format(qrx3, "0.0####") + "см" + s13
        End If
    End Sub
    Private Sub nemetal1()
        If ktra = 0 Then
            ' In the single-line If, kta = 0 runs only together with the message box, which
            ' appears only in interactive mode.
            If kpod <> 1 And Command() = "" And ivn = 0 Then MsgBox("Предельная работа сечения - Ам >= Ar, требуется сжатая арматура. Необходима установка сжатой арматуры или увеличение размеров сечения или класса бетона", MsgBoxStyle.Critical, "Неудовлетворительный результат  " + ssoob) : kta = 0
            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, требуется сжатая арматура. Необходима установка сжатой арматуры или увеличение размеров сечения или класса бетона !" + s13
        Else
            If kpod <> 1 And Command() = "" And ivn = 0 Then MsgBox("Предельная работа сечения - Ам >= Ar, требуется сжатая арматура. Необходимо увеличение размеров сечения или класса бетона", MsgBoxStyle.Critical, "Неудовлетворительный результат  " + ssoob) : kta = 0
            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, требуется сжатая арматура. Необходимо увеличение размеров сечения или класса бетона !" + s13
        End If
        ' Batch mode means command-line arguments are present or ivn = 1. It gets a shorter
        ' message without the advice about compressed reinforcement.
        If kot = 1 And (Not Command() = "" Or ivn = 1) Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" + s13
        If Not Command() = "" Or ivn = 1 Then Text5.Text = Text5.Text + "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" + s13
    End Sub
    Private Sub enn()
        ' Adds nominal top bars only when both candidate counts are positive, none are set yet,
        ' dfr is checked and a equals a'.
        If qrkp > 0 And qrkn > 0 And qrkv = 0 And dfr.Checked And Val(Text1(20).Text) = Val(Text1(25).Text) Then
            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" + vbCrLf + vbCrLf
            If Command() = "" And ivn = 0 Then Text5.Text = Text5.Text + "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" + vbCrLf + vbCrLf
            If ktr = 1 Or krs = 0 Then Command5_Click(Command5, New System.EventArgs()) Else Command3_Click(Command3, New System.EventArgs())
            Text3.Text = "Конструктивно для крепления хомутов"
            qrx = 0
            ' qrkv takes the smaller of qrkp and qrkn. Diameter 1.2 is capped at qrdn. krzv = 1
            ' records that qrkp was chosen.
            If qrkp >= qrkn Then
                qrkv = qrkn
                qrdv = 1.2
                qrshv1 = qrshn1
                If qrdv > qrdn Then qrdv = qrdn
            Else
                qrkv = qrkp
                qrdv = 1.2
                qrshv1 = qrshn1
                If qrdv > qrdn Then qrdv = qrdn
                krzv = 1
            End If
            ' With the toolbar button unchecked, the nominal bars are dropped again.
            If Not _Toolbar4_Button1.Checked Then qrkv = 0
        End If
        If ktr = 0 Then Text5.Text = Text5.Text + vbCrLf + vbCrLf + "Заданные нагрузки :" + vbCrLf
        ' q1 is divided by 1000 to print in t/m.
        If ktr = 0 Then Text5.Text = Text5.Text & "Собственный вес (т/м) - " & Format(q1 / 1000, "0.000")
        If ktr = 0 And usv.Checked = False Then Text5.Text = Text5.Text + "(не учитывается)" + vbCrLf Else If ktr = 0 Then Text5.Text = Text5.Text + vbCrLf
        If ktr = 0 Then Text5.Text = Text5.Text & "Дополнительная (т/м) - " & Format(q5 / 1000, "0.000") & vbCrLf
        ' Turns off any active error handler, so later errors propagate.
        On Error GoTo 0
        If scaption = "Армирование (нижняя)" Then Command3_Click(Command3, New System.EventArgs())
        If scaption = "Армирование (верхняя)" Then Command5_Click(Command5, New System.EventArgs())
        If scaption = "Армирование (поперечка)" Then Command6_Click(Command6, New System.EventArgs())
        Dim sch As Double
        sch = qrdv
        If sch < qrdn Then sch = qrdn
        ' Height Text1(0) appears to be in metres and a, a' in centimetres, so ×100 gives
        ' centimetres. Example: 0.3 m with a = a' = 4 gives a clear distance of 22, which fails if
        ' the larger diameter exceeds 11.
        If (Val(Text1(0).Text) - (Val(Text1(20).Text) + Val(Text1(25).Text)) / 100) * 100 < sch * 2 And iogne <> 3 Then
            If Not kpod = 1 Then MsgBox("При заданной высоте сечения и значениях а и а' расстояние по вертикали в свету между стержнями меньше большего диаметра", MsgBoxStyle.Critical, "Продольное армирование")
            If kpod = 1 Then Text5.BackColor = Color.Red
            Exit Sub
        End If
        ' Draws when kpod = 0, or otherwise only if nnn is checked. After a failed clearance check
        ' the sub exits before this line.
        If kpod = 0 Or kpod <> 0 And nnn.Checked Then ris()

    End Sub
End Class
End Namespace
