' Menu handlers on this form set design parameters: a safety factor for the required reinforcement
' area, a working-conditions factor for concrete, and limits on long-term and short-term crack
' width. They also switch the deflection and fire-resistance checks. Typed values come from
' InputBox, get a comma swapped for a point, are formatted and are written into the menu item's
' caption, so each value is kept in that caption text. Concrete choice goes into kbet, followed by
' a call to meny. The plot item disables this form and shows Fm4.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Sub ktre1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ktre1.Click
        Dim i As Short
        Dim s As String
        s = InputBox("Введите значение коэффициента запаса", "Поперечная арматура")
        If s = "" Then Exit Sub

        ' The first comma is turned into a point because Val only reads a point as the decimal
        ' separator, so "1,5" becomes "1.5" instead of being read as 1.
        i = InStr(1, s, ",")
        If i > 0 Then
            s = VB.Left(s, i - 1) & "." & VB.Right(s, Len(s) - i)
        End If

        sys9 = sys8: 'функция для проверки, защиты программы на разных компах

        ' Values below 1, including text that Val reads as 0, are raised to 1.0, so an input of
        ' 0.8 still shows 1.0 and the factor keeps its >=1 rule.
        If Val(s) < 1.0 Then s = "1.0"
        ktre1.Text = Format(Val(s), "0.0") & " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        If Val(s) = 0 Then ktre1.Text = Format(1, "0.0") & " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"

        'вычислж запятую
        s = ktre1.Text
        ' Format follows the system locale and may write a comma, so the finished caption is
        ' scanned again and its first comma replaced with a point.
        i = InStr(1, s, ",")
        If i > 0 Then
            s = VB.Left(s, i - 1) & "." & VB.Right(s, Len(s) - i)
        End If
        ktre1.Text = s
    End Sub

    Sub kur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kur.Click
        Dim t As String
        Dim k As Short
        Dim kk As Short
        'коэф условий работы для беотона Rb_t-бетон на растяжение
        t = InputBox("Введите значение коэффициента условий работы для Rb и Rbt", "Бетон")
        If t = "" Then Exit Sub

        k = InStr(1, t, ",")
        If k > 0 Then
            t = VB.Left(t, k - 1) & "." & VB.Right(t, Len(t) - k)
        End If
        ' Rounding to one decimal happens before the zero test, so an input of 0.94 is stored as
        ' "0.9".
        t = Format(Val(t), "0.0")
        k = InStr(1, t, ",")
        If k > 0 Then
            t = VB.Left(t, k - 1) & "." & VB.Right(t, Len(t) - k)
        End If
        ' A zero result, from text such as "abc" or from "0.04", which formats to "0.0", leaves
        ' the caption unchanged and skips the concrete refresh.
        If Val(t) = 0 Then Exit Sub
        kur.Text = t & " - Коэффициент условий работы (yb)"

        ' The loop stops at the first checked concrete item among indexes 1 to 16. If none is
        ' checked, the For loop ends with kk = 17, which is the index m_Click treats as the extra
        ' concrete option.
        For kk = 1 To 16
            sys9 = sys8: 'функция для проверки, защиты программы на разных компах
            If m(kk).Checked = True Then Exit For

        Next kk
        kbet = kk
        meny()
    End Sub

    Private Sub Label11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label11.Click
    End Sub

    ''' <summary>
    ''' Clicking this label runs the crack-analysis menu handler with a new empty EventArgs, so it
    ''' acts like that menu item.
    ''' </summary>
    Private Sub Label17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label17.Click
        mnvrprt_Click(mnvrprt, New System.EventArgs())
    End Sub

    Sub m_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m.Click
        Dim Index As Short = m.GetIndex(eventSender)
        'выбор бетонов - одно меню
        sys9 = sys8: 'functii

        ' kbet takes the clicked item's index. Only index 17 enables hthy items 0, 2 and 4, and
        ' any other index disables them again.
        kbet = Index
        meny()
        'проверка дополнительных фиолетовых вариантов выбора бетонов
        If kbet = 17 Then
            'видимость новых вариантов
            hthy(0).Enabled = True
            hthy(2).Enabled = True
            hthy(4).Enabled = True

        Else
            'если бетон не по СП => видимость новых вариантов отменяется
            hthy(0).Enabled = False
            hthy(2).Enabled = False
            hthy(4).Enabled = False
        End If
    End Sub


    Sub mksewji_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mksewji.Click

        Dim s As String
        Dim i As Short

        ' An empty reply is not rejected here. Val("") is 0, so Format gives "0.0" and the zero
        ' check below exits without touching the caption.
        s = InputBox("Введите значение МАХ допустимой ширины продолжительного раскрытия трещины, мм", "Трещины")

        i = InStr(1, s, ",")
        sys9 = sys8: 'функция для проверки, защиты программы на разных компах
        If i > 0 Then
            s = VB.Left(s, i - 1) & "." & VB.Right(s, Len(s) - i)
        End If
        ' The "0.0#" pattern keeps one or two decimals, so 0.4 shows as "0.4" and 0.15 as "0.15".
        s = Format(Val(s), "0.0#")

        'вычислж запятую
        i = InStr(1, s, ",")
        If i > 0 Then
            s = VB.Left(s, i - 1) & "." & VB.Right(s, Len(s) - i)
        End If
        '       имеется в виду расчетное значение ширины раскрытия трещин после образования
        '       МАХ – максимальная расчетная ширина длительного раскрытия трещины на уровне
        '       центра тяжести сечения рабочей арматуры, мм, вычисляемая по формуле

        '----------------------------------------------------------------
        If s = "" Or Val(s) = 0 Then
            Exit Sub
        End If
        mksewji.Text = s & " (мм) - Допустимая ширина продолжительного раскрытия (метал. арматура)"

    End Sub

    ''' <summary>
    ''' Same flow as the long-term handler, but the result goes into the short-term crack width
    ''' caption.
    ''' </summary>
    Sub mksewji1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mksewji1.Click
        Dim s As String
        Dim i As Short

        s = InputBox("Введите значение МАХ допустимой ширины непродолжительного раскрытия трещины, мм", "Трещины")

        i = InStr(1, s, ",")
        sys9 = sys8: 'функция для проверки, защиты программы на разных компах
        If i > 0 Then
            s = VB.Left(s, i - 1) & "." & VB.Right(s, Len(s) - i)
        End If
        s = Format(Val(s), "0.0#")

        'вычислж запятую
        i = InStr(1, s, ",")
        If i > 0 Then
            s = VB.Left(s, i - 1) & "." & VB.Right(s, Len(s) - i)
        End If
        '       имеется в виду расчетное значение ширины раскрытия трещин после образования
        '       МАХ – максимальная расчетная ширина длительного раскрытия трещины на уровне
        '       центра тяжести сечения рабочей арматуры, мм, вычисляемая по формуле

        '----------------------------------------------------------------
        If s = "" Or Val(s) = 0 Then
            Exit Sub
        End If
        mksewji1.Text = s & " (мм) - Допустимая ширина непродолжительного раскрытия (метал. арматура)"
    End Sub

    ''' <summary>
    ''' Item 0 toggles the deflection check and enables or disables fot75, fot50 and fot40 with it.
    ''' Switching it on is refused with a message unless mnvrprt is checked. Item 1 toggles the
    ''' fire-resistance check and needs dfr to be checked before it can be switched on. Switching
    ''' either item off is always allowed.
    ''' </summary>
    Sub mn_progib_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mn_progib.Click
        Dim Index As Short = mn_progib.GetIndex(eventSender)
        If Index = 0 Then

            If mn_progib(0).Checked Then
                mn_progib(0).Checked = False
                fot75.Enabled = False
                fot50.Enabled = False
                fot40.Enabled = False

            Else
                If mnvrprt.Checked = False Then
                    MsgBox("Расчет на прогиб выполняется при включенном расчете на трещинообразование", MsgBoxStyle.Information, "Расчет на прогиб")
                    Exit Sub
                End If

                mn_progib(0).Checked = True
                fot75.Enabled = True
                fot50.Enabled = True
                fot40.Enabled = True
            End If

        End If

        If Index = 1 Then

            If mn_progib(1).Checked Then
                mn_progib(1).Checked = False
            Else
                If dfr.Checked = False Then
                    MsgBox("Расчет по огнестойкости выполняется при включенном расчете на продольное армирование", MsgBoxStyle.Information, "Расчет на прогиб")
                    Exit Sub
                End If
                mn_progib(1).Checked = True
            End If
        End If
    End Sub

    Sub mnuplt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuplt.Click

        ' qrmmaxcrc3 is reset to 0, then this form is disabled so that input goes to Fm4 while it
        ' is shown and activated.
        qrmmaxcrc3 = 0
        Me.Enabled = False
        My.Forms.Fm4.Opacity = 100
        My.Forms.Fm4.Visible = True
        My.Forms.Fm4.Show()
        My.Forms.Fm4.Activate()

        sys9 = sys8: 'функция для проверки, защиты программы на разных компах

    End Sub

End Class
End Namespace
