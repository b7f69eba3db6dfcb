' Computes and reports steps of a section check on this form; all methods share form-level fields
' instead of parameters. sub_3939 reads a value from the inyst1 table by double linear
' interpolation and writes it back into i1_trans, the same field that selects the table slice.
' nemetal finds the compressed-zone height qrx3 and appends the working to the report. nemetal1
' reports that the section needs compressed bars or a larger size. enn sets top bars
' constructively, reruns the Command click handlers, writes the load lines, then checks the
' vertical room between bars before calling ris.
Option Strict Off
Option Explicit On


Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form



    Private Sub sub_3939()

        Dim i As Integer
        Dim j As Integer
        Dim tes As Integer
        Dim te1 As Integer
        Dim es As Integer
        Dim e1 As Integer

        '******************************************************************
        'интерполяция по влажности
        '******************************************************************

        If isluch = 1 Then

            ' Either source gives qzslr, the humidity key compared against column 11 of inyst1; if
            ' isluch is neither 1 nor 2 it keeps its earlier value.
            qzslr = Val(Text1(20).Text) * 10

        End If

        If isluch = 2 Then

            qzslr = i_tpr

        End If

        ' Finds the 100-wide band holding qtpr; band start i maps to table column i/100 and the
        ' next column to i/100+1. If no band or row pair matches, i1_trans is left unchanged.
        For i = 0 To 1000 Step 100

            If qtpr >= i And qtpr < i + 100 Then

                ' Rows 1 to 6 are tested as consecutive pairs, row j giving the lower humidity
                ' bound (inclusive) and row j+1 the upper (exclusive).
                For j = 1 To 5

                    If qzslr >= inyst1(i1_trans, j, 11) And qzslr < inyst1(i1_trans, j + 1, 11) Then

                        tes = inyst1(i1_trans, j, i / 100) '                  интерполяция в верхнем диапазоне

                        te1 = inyst1(i1_trans, j + 1, i / 100 + 0)

                        ' tes, es and the other locals are Integer, so each interpolated Double is
                        ' rounded on assignment.
                        tes = tes + (te1 - tes) * (qzslr - inyst1(i1_trans, j, 11)) / (inyst1(i1_trans, j + 1, 11) - inyst1(i1_trans, j, 11))

                        es = inyst1(i1_trans, j, i / 100 + 1)

                        e1 = inyst1(i1_trans, j + 1, i / 100 + 1)

                        es = es + (e1 - es) * (qzslr - inyst1(i1_trans, j, 11)) / (inyst1(i1_trans, j + 1, 11) - inyst1(i1_trans, j, 11))

                        ' Second interpolation across the band by qtpr. Example: qtpr = 250 gives
                        ' i = 200, and with tes = 10 and es = 20 the result is 10 + 10*50/100 =
                        ' 15. The result overwrites i1_trans, the first table index, so a later
                        ' call reads a different slice.
                        i1_trans = tes + (es - tes) * (qtpr - i) / 100

                        Exit Sub

                    End If

                Next j

            End If

        Next i

    End Sub
    Private Sub nemetal()

        Dim als As Double
        Dim mf As Double
        Dim Eb2 As Double
        '***********************************************************************************

        '           вычисление X при x/h0>xn

        '***********************************************************************************

        If ktra = 1 And qrx / qh0 > qsr Then

            ' Runs only for ktra = 1 and a relative height qrx/qh0 above qsr; otherwise qrx3 keeps
            ' its earlier value.
            Eb2 = qrb / Val(hthy(2).Text)

            als = les / Eb2

            mf = qfaf / qb / qh0

            ' qrx3 is the positive root of X^2 + p*X - p*k*h0 = 0, with p = mf*als*h0 and k read
            ' from hthy(4), written as sqrt((p/2)^2 + p*k*h0) - p/2.
            qrx3 = Math.Sqrt((0.5 * mf * als * qh0) ^ 2 + mf * als * Val(hthy(4).Text) * qh0 ^ 2) - 0.5 * mf * als * qh0

            ' Working lines go to the Form3 report only when kot = 1; the final height also goes
            ' to Text5 when b_otchet is set.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Eb2 = Rb/" + Format(Val(hthy(2).Text), "0.0000") + " = " + Format(Eb2, "0") + "кг/см2" + s13

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "a2 = Es/Eb2 = " + Format(als, "0.000##") + s13

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "mf = As/b/h0 = " + Format(mf, "0.000##") + s13

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "При X/h0>Er проверку прочности выполняем по формуле 8.4, подставив в формулу значение Х, вычисленное по формуле (6.7а) СП 295.1325800.2017:" + s13

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Х = корень((0.5*mf*a2*h0*h0)^2+mf*a2*" + Format(Val(hthy(4).Text), "0.0000") + "*h0*h0)-0.5*mf*a2*h0" + s13

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны сечения для расчета Mult, Х = " + Format(qrx3, "0.0####") + "см" + s13

            If b_otchet = True Then Text5.Text = Text5.Text + "Высота сжатой зоны сечения для расчета Mult, Х = " + Format(qrx3, "0.0####") + "см" + s13

        End If

    End Sub
    Private Sub nemetal1()

        ' ktra = 0 offers adding compressed bars as one remedy; otherwise only a larger section or
        ' concrete class is offered.
        If ktra = 0 Then

            ' Message boxes appear only in interactive runs: no command-line arguments, ivn = 0
            ' and kpod not 1; kta is then cleared to 0.
            If kpod <> 1 And Command() = "" And ivn = 0 Then

                MsgBox("Предельная работа сечения - Ам >= Ar, требуется сжатая арматура. Необходима установка сжатой арматуры или увеличение размеров сечения или класса бетона", MsgBoxStyle.Critical, "Неудовлетворительный результат  " + ssoob)

                kta = 0

            End If

            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, требуется сжатая арматура. Необходима установка сжатой арматуры или увеличение размеров сечения или класса бетона !" + s13

        Else

            If kpod <> 1 And Command() = "" And ivn = 0 Then

                MsgBox("Предельная работа сечения - Ам >= Ar, требуется сжатая арматура. Необходимо увеличение размеров сечения или класса бетона", MsgBoxStyle.Critical, "Неудовлетворительный результат  " + ssoob)

                kta = 0

            End If

            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, требуется сжатая арматура. Необходимо увеличение размеров сечения или класса бетона !" + s13

        End If

        ' With command-line arguments or ivn = 1 the shorter text always goes to Text5, and to the
        ' Form3 report when kot = 1, so no dialog is shown.
        If kot = 1 And (Command() <> "" Or ivn = 1) Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" + s13

        If Command() <> "" Or ivn = 1 Then Text5.Text = Text5.Text + "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" + s13

    End Sub
    Private Sub enn()

        ' Applies only when qrkp and qrkn are both positive, qrkv is still 0, dfr is checked and
        ' Text1(20) equals Text1(25).
        If qrkp > 0 And qrkn > 0 And qrkv = 0 And dfr.Checked = True And Val(Text1(20).Text) = Val(Text1(25).Text) Then

            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" + ControlChars.CrLf + ControlChars.CrLf

            If Command() = "" And ivn = 0 Then If b_otchet = True Then Text5.Text = Text5.Text + "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" + ControlChars.CrLf + ControlChars.CrLf

            ' ktr = 1 or krs = 0 selects the Command5 handler, otherwise Command3; either runs
            ' before qrkv is set below.
            If ktr = 1 Or krs = 0 Then

                Command5_Click(Command5, New System.EventArgs())

            Else

                Command3_Click(Command3, New System.EventArgs())

            End If

            Text3.Text = "Конструктивно для крепления хомутов"

            qrx = 0

            ' qrkv takes the smaller of qrkp and qrkn, and krzv = 1 records that qrkp was taken.
            ' Example: qrkp = 4, qrkn = 3 gives qrkv = 3 with krzv untouched. qrdv starts at 1.2,
            ' capped at qrdn.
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

            If _Toolbar4_Button1.Checked = False Then qrkv = 0 'нет подбор сеч.к-ва проволоки

        End If

        If b_otchet = True Then

            If ktr = 0 Then Text5.Text = Text5.Text + ControlChars.CrLf + ControlChars.CrLf + "Заданные нагрузки :" + ControlChars.CrLf

            If ktr = 0 Then Text5.Text = Text5.Text + "Собственный вес (т/м) - " + Format(q1 / 1000, "0.000")

            If ktr = 0 And usv.Checked = False Then Text5.Text = Text5.Text + "(не учитывается)" + ControlChars.CrLf Else If ktr = 0 Then Text5.Text = Text5.Text + ControlChars.CrLf

            If ktr = 0 Then Text5.Text = Text5.Text + "Дополнительная (т/м) - " + Format(q5 / 1000, "0.000") + ControlChars.CrLf

        End If

        ' Turns off any error handler active in this procedure, so errors from the handlers below
        ' reach the caller.
        On Error GoTo 0

        ' Reruns the click handler that matches scaption, after qrkv and the related fields were
        ' set above.
        If scaption = "Армирование (нижняя)" Then Command3_Click(Command3, New System.EventArgs())

        If scaption = "Армирование (верхняя)" Then Command5_Click(Command5, New System.EventArgs())

        If scaption = "Армирование (поперечка)" Then Command6_Click(Command6, New System.EventArgs()) 'заполнение потраз в расчет истинной сечения и в прочности наклонных сечений на поперечную силу

        Dim qrdmin As Double

        ' qrdmin is the larger of qrdv and qrdn.
        qrdmin = qrdv

        If qrdmin < qrdn Then qrdmin = qrdn

        ' Text1(0) minus the sum of both covers divided by 100, scaled by 100, must be at least
        ' two qrdmin. Example: 0.5, 4 and 4 give (0.5 - 0.08) * 100 = 42, compared with 2 *
        ' qrdmin. iogne = 3 skips the check.
        If (Val(Text1(0).Text) - (Val(Text1(20).Text) + Val(Text1(25).Text)) / 100) * 100 < qrdmin * 2 And iogne <> 3 Then

            If kpod <> 1 Then MsgBox("При заданной высоте сечения и значениях а и а' расстояние по вертикали в свету между стержнями меньше большего диаметра", MsgBoxStyle.Critical, "Продольное армирование")

            If kpod = 1 Then Text5.BackColor = Color.Red

        Else

            ' ris runs only when the check passes and either kpod = 0 or nnn is checked.
            If kpod = 0 Or (kpod <> 0 And nnn.Checked = True) Then ris()

        End If

    End Sub
End Class
End Namespace
