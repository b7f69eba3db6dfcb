' Collects peak bending moments from a results grid or from the form Fm4's fields, scales them to
' a strip width or step, and sets the shared fields qrmmax1, qrmmax3, qrmmaxcrc3, qrmmaxcrc4,
' smx1, smx2, irejrpl, krplnam and ktipras before calling modras. mxras and myras do this for the
' X and Y directions. mrastt picks the dominant direction, obtains a maximum thickness, runs
' cmdrasch_Click, restores the check boxes it changed and hands control back to Fm4 through its
' Timer3. text8_read parses the number that follows a colon.
Option Strict Off
Option Explicit On
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

	Public WithEvents Timer3 As System.Windows.Forms.Timer

    Private Sub mxras_pod()

        ' When Combo1(1) is hidden, the Command7 click handler runs first, so each entry point
        ' starts with that combo shown.
        If Combo1(1).Visible = False Then Command7_Click(Command7, New EventArgs())

        '--- Для поиска максимальных величин M в таблице
        qrmmax1 = 0.00000001
        ' The maxima start slightly above zero and are compared with a strict ">", so an all-zero
        ' table leaves each at 1e-8 rather than zero.
        qrmmaxcrc3 = 0.00000001
        qrmmax3 = 0.00000001
        qrmmaxcrc4 = 0.00000001
        smx1 = ""
        smx2 = ""

        '--- Определение МАХ-ых полож. изгиб. моментов
        Dim bs As Short
        Dim ms As String
        ' The loop stops at Rows.Count - 2, so the last grid row is never read. TextBox38 "4"
        ' selects columns 7 and 6, and "5" selects columns 9 and 8. With any other value, ms keeps
        ' its previous content.
        For bs = 0 To pole.dg2.Rows.Count - 2
            If TextBox38.Text = "4" Then ms = pole.dg2.Item(7, bs).Value.ToString
            If TextBox38.Text = "5" Then ms = pole.dg2.Item(9, bs).Value.ToString
            ' Val reads only the leading number, so for a cell "0.012|0.008" qrmmax1 sees 0.012
            ' (1200 after scaling). Stripping through the "|" leaves "0.008" (800) for qrmmaxcrc3.
            ' A cell without "|" feeds the same value to both maxima.
            If Math.Abs(Val(ms)) * 100000 > qrmmax1 Then : qrmmax1 = Math.Abs(Val(ms)) * 100000 : End If
            If InStr(ms, "|") > 0 Then ms = Microsoft.VisualBasic.Right(ms, Len(ms) - InStr(ms, "|"))
            If Math.Abs(Val(ms)) * 100000 > qrmmaxcrc3 Then : qrmmaxcrc3 = Math.Abs(Val(ms)) * 100000 : End If
            If TextBox38.Text = "4" Then ms = pole.dg2.Item(6, bs).Value.ToString
            If TextBox38.Text = "5" Then ms = pole.dg2.Item(8, bs).Value.ToString
            If Math.Abs(Val(ms)) * 100000 > qrmmax3 Then : qrmmax3 = Math.Abs(Val(ms)) * 100000 : End If
            If InStr(ms, "|") > 0 Then ms = Microsoft.VisualBasic.Right(ms, Len(ms) - InStr(ms, "|"))
            If Math.Abs(Val(ms)) * 100000 > qrmmaxcrc4 Then : qrmmaxcrc4 = Math.Abs(Val(ms)) * 100000 : End If
        Next bs
        '-> привязка к шагу (м)
        qrmmax1 = qrmmax1 * il / 1000
        ' All four maxima are multiplied by il/1000; for example, 1200 with il = 500 becomes 600.
        qrmmax3 = qrmmax3 * il / 1000
        qrmmaxcrc3 = qrmmaxcrc3 * il / 1000
        qrmmaxcrc4 = qrmmaxcrc4 * il / 1000

        ' irejrpl is left at 1 after modras returns, unlike in mxras and myras.
        irejrpl = 1
        modras()

    End Sub

    '--- ПРОЛЕТНЫЕ усилия (моменты).
    Private Sub mxras()

        If Combo1(1).Visible = False Then Command7_Click(Command7, New EventArgs())

        '--- Макс/крайние значения изгиб. моментов
        qrmmax1 = Val(Fm4.Text3(0).Text)
        smx1 = " MXоп1"
        qrmmaxcrc3 = Val(Fm4.text3_15.Text)
        ' The support moment is the larger of the two support fields, and its label and paired
        ' crack value follow it. On a tie the first support is kept.
        If Val(Fm4.Text3(1).Text) > qrmmax1 Then
            qrmmax1 = Val(Fm4.Text3(1).Text)
            smx1 = " MXоп2"
            qrmmaxcrc3 = Val(Fm4.text3_16.Text)
        End If
        qrmmax3 = Val(Fm4.Text3(4).Text)
        smx2 = " MXпр"
        qrmmaxcrc4 = Val(Fm4.text3_13.Text)

        ' Plate mode requires item 3 of all four Tb1 toolbars to be unpressed and both Fm4 widths
        ' to exceed Text1(0) more than fivefold. Ch4 then forces beam mode. A zero Text1(0) makes
        ' the ratios infinite for positive widths.
        If (Fm4.Tb1(0).Items(3).Pressed = False) And (Fm4.Tb1(1).Items(3).Pressed = False) And (Fm4.Tb1(2).Items(3).Pressed = False) And (Fm4.Tb1(3).Items(3).Pressed = False) _
            And (Val(Fm4.Text3(6).Text) / Val(Text1(0).Text) > 5) And (Val(Fm4.Text3(8).Text) / Val(Text1(0).Text) > 5) Then
            irejrpl = 1
        Else
            irejrpl = 0
        End If
        If Fm4.Ch4.Checked = True Then irejrpl = 0

        ' The Command4 caption is switched to match the chosen mode.
        If irejrpl = 1 And Command4.Text = "Балка" Then : Command4.Text = "Плита" : End If
        If irejrpl = 0 And Command4.Text = "Плита" Then : Command4.Text = "Балка" : End If

        If Fm4.Op1.Checked = False Then
            ' Unless Op1 is checked, moments are multiplied by the width Text3(8) in metres; for
            ' example, 2500 gives a factor of 2.5, and Text1(1) shows "2.5". Otherwise the width
            ' stays "1.0".
            qrmmax1 = qrmmax1 * Val(Fm4.Text3(8).Text) / 1000
            qrmmax3 = qrmmax3 * Val(Fm4.Text3(8).Text) / 1000
            Text1(1).Text = Format(Val(Fm4.Text3(8).Text) / 1000, "0.0##")
            qrmmaxcrc3 = qrmmaxcrc3 * Val(Fm4.Text3(8).Text) / 1000
            qrmmaxcrc4 = qrmmaxcrc4 * Val(Fm4.Text3(8).Text) / 1000
        Else
            Text1(1).Text = "1.0"
        End If
        ' Here Text3(8) scales the moments and Text3(6) is the application width; myras swaps the
        ' two.
        qpril1 = Val(Fm4.Text3(6).Text) / 1000 'ширина приложения
        '--- Шаг
        If Fm4.Op1.Checked = False Then
            ' The step is scaled by the same width; for example, step 200 with width 2500 gives
            ' "500".
            Text1(16).Text = Format(Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(8).Text) / 1000, "0")
            Text1(26).Text = Format(Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(8).Text) / 1000, "0")
        Else
            Text1(16).Text = Format(Val(Fm4.Text3(7).Text), "0")
            Text1(26).Text = Format(Val(Fm4.Text3(7).Text), "0")
        End If
        krplnam = 1
        ' ktipras is nonzero only while modras runs, and irejrpl is cleared afterwards, so later
        ' calls start in beam mode.
        ktipras = 1 : modras() : ktipras = 0
        irejrpl = 0

    End Sub

    '--- ПРОДОЛЬНЫЕ усилия
    Private Sub myras()

        If Combo1(1).Visible = False Then Command7_Click(Command7, New EventArgs())

        qrmmax1 = Val(Fm4.Text3(2).Text)
        smx1 = " MYоп1"
        qrmmaxcrc3 = Val(Fm4.text3_17.Text)
        If Val(Fm4.Text3(3).Text) > qrmmax1 Then
            qrmmax1 = Val(Fm4.Text3(3).Text)
            smx1 = " MYоп2"
            qrmmaxcrc3 = Val(Fm4.text3_18.Text)
        End If
        qrmmax3 = Val(Fm4.Text3(5).Text)
        smx2 = " MYпр"
        qrmmaxcrc4 = Val(Fm4.text3_14.Text)

        If (Fm4.Tb1(0).Items(3).Pressed = False) And (Fm4.Tb1(1).Items(3).Pressed = False) And (Fm4.Tb1(2).Items(3).Pressed = False) And (Fm4.Tb1(3).Items(3).Pressed = False) _
            And (Val(Fm4.Text3(6).Text) / Val(Text1(0).Text) > 5) And (Val(Fm4.Text3(8).Text) / Val(Text1(0).Text) > 5) Then
            irejrpl = 1
        Else
            irejrpl = 0
        End If
        If Fm4.Ch4.Checked = True Then irejrpl = 0

        If irejrpl = 1 And Command4.Text = "Балка" Then : Command4.Text = "Плита" : End If
        If irejrpl = 0 And Command4.Text = "Плита" Then : Command4.Text = "Балка" : End If

        If Fm4.Op1.Checked = False Then
            ' This mirrors mxras with the widths exchanged, and krplnam and ktipras are set to 2.
            qrmmax1 = qrmmax1 * Val(Fm4.Text3(6).Text) / 1000
            qrmmax3 = qrmmax3 * Val(Fm4.Text3(6).Text) / 1000
            Text1(1).Text = Format(Val(Fm4.Text3(6).Text) / 1000, "0.0##")
            qrmmaxcrc3 = qrmmaxcrc3 * Val(Fm4.Text3(6).Text) / 1000
            qrmmaxcrc4 = qrmmaxcrc4 * Val(Fm4.Text3(6).Text) / 1000
        Else
            Text1(1).Text = "1.0"
        End If
        qpril1 = Val(Fm4.Text3(8).Text) / 1000 'ширина приложения
        If Fm4.Op1.Checked = False Then
            Text1(16).Text = Format(Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(6).Text) / 1000, "0")
            Text1(26).Text = Format(Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(6).Text) / 1000, "0")
        Else
            Text1(16).Text = Format(Val(Fm4.Text3(7).Text), "0")
            Text1(26).Text = Format(Val(Fm4.Text3(7).Text), "0")
        End If
        krplnam = 2
        ktipras = 2 : modras() : ktipras = 0
        irejrpl = 0

    End Sub

    '--- ПОДБОР - плита/балка
    Private Sub mrastt()

        If Combo1(1).Visible = False Then Command7_Click(Command7, New EventArgs())

        '--- Определение макс. усилий
        '-> только основные сочетания
        qrmmax1 = Val(Fm4.Text3(0).Text)
        If Val(Fm4.Text3(1).Text) > qrmmax1 Then qrmmax1 = Val(Fm4.Text3(1).Text)
        qrmmax3 = Val(Fm4.Text3(4).Text)
        Dim qrmmaxy As Double
        qrmmaxy = Val(Fm4.Text3(2).Text)
        If Val(Fm4.Text3(3).Text) > qrmmaxy Then qrmmaxy = Val(Fm4.Text3(3).Text)
        Dim qrmmaxyy As Double
        qrmmaxyy = Val(Fm4.Text3(5).Text)

        ' lrpodsdp becomes 1 when an X moment is largest and 2 for a Y moment. Later tests win
        ' ties, so an X support of 50 equal to a Y support of 50 gives 2.
        If qrmmax1 >= qrmmax3 And qrmmax1 >= qrmmaxy And qrmmax1 >= qrmmaxyy Then lrpodsdp = 1
        If qrmmax3 >= qrmmax1 And qrmmax3 >= qrmmaxy And qrmmax3 >= qrmmaxyy Then lrpodsdp = 1
        If qrmmaxy >= qrmmax1 And qrmmaxy >= qrmmax3 And qrmmaxy >= qrmmaxyy Then lrpodsdp = 2
        If qrmmaxyy >= qrmmax1 And qrmmaxyy >= qrmmax3 And qrmmaxyy >= qrmmaxy Then lrpodsdp = 2

        '-> ширина плиты - по МАХ-ИМ. усил
        If lrpodsdp = 1 Then
            ' The width field follows the direction rule of mxras and myras.
            Text1(1).Text = Format(Val(Fm4.Text3(8).Text) / 1000, "0.0##")
        Else
            Text1(1).Text = Format(Val(Fm4.Text3(6).Text) / 1000, "0.0##")
        End If

        '--- Определение предельной толщины плиты/балки
        Dim stt As String
        Dim ox1, ox2 As String
        ' The old states are stored as "True" or "False" strings and restored with CBool after the
        ' label, including on cancel.
        ox1 = CStr(xxx1.Checked) : xxx1.Checked = True 'яачальный подбор "КОНТР"
        ox2 = CStr(xxx2.Checked) : xxx2.Checked = True 'начальный подбор "пЕХОТА"
        ' An empty TextBox37 prompts for the limit. A cancelled or empty answer skips the
        ' calculation but still reaches the restoring code. Otherwise the stored Text7(36) value
        ' is reused.
        If TextBox37.Text = "" Then
            stt = InputBox("Задайте МАХ допустимую толщину плиты, мм", "Подбор толщины плиты", "1000")
            If stt = "" Then GoTo et_stdd

            Text7(36).Text = stt
        Else
            stt = Text7(36).Text
        End If

        irejrpl = 1 'расчет плиты

        ' The thickness is converted from millimetres to metres with one decimal and its sign
        ' dropped; for example, "-1200" becomes "1.2".
        Text1(0).Text = Format(Math.Abs(Val(stt)) / 1000, "0.0")
        dfr.Checked = True
        efr.Checked = True
        cmdrasch_Click(cmdrasch(0), New EventArgs())

et_stdd:
        ' This is reached both after the calculation and after a cancel. It hides the calculation
        ' buttons, shows cmd2 and disables Command7 and ere.
        rasch_prolet.Visible = False
        cmdrasch(1).Visible = False
        cmdrasch(0).Visible = False
        cmd2.Visible = True : cmd2.Refresh()
        Command7.Enabled = False : ere.Enabled = False

        lrpodsdp = 0
        xxx1.Checked = CBool(ox1)
        xxx2.Checked = CBool(ox2)

        '- В случае создания ограничения на расчет плит и если полученный подбор не соответствует этому ограничению, то:
        If Fm4.Ch2.Checked = True And Val(Text1(0).Text) * 1000 <> Val(Fm4.Label12.Text) And TextBox37.Text <> "vvvv" Then TextBox37.Text = "vvv"
        'повторный подбор эквивалентности
        If Fm4.Ch2.Checked = True And Val(Text1(0).Text) * 1000 = Val(Fm4.Label12.Text) Or TextBox37.Text = "vvvv" Then TextBox37.Text = ""

        ' TextBox37 decides the next pass: "" prompts again, and "vvv" reuses Text7(36). Because
        ' And binds tighter than Or above, "vvvv" alone clears it. This form is disabled while Fm4
        ' is active.
        Fm4.Visible = True
        Fm4.Activate()
        Me.Enabled = False
        ' Label12 keeps the thickness in millimetres, and the next mrastt compares it with the new
        ' result.
        Fm4.Label12.Text = Format(Val(Text1(0).Text) * 1000, "0")
        Fm4.Timer3.Enabled = True

        irejrpl = 0

    End Sub

    Private Function text8_read(ByVal s As String) As Single
        ' Commas become dots, and the text after the first colon is kept; with no colon the whole
        ' string stays. For example, "h: 12,5" gives 12.5, and an empty string gives 0.
        s = Replace(s, ",", ".")
        s = Microsoft.VisualBasic.Right(s, Len(s) - InStr(s, ":"))
        Dim x As Single
        x = Val(s)
        text8_read = x
    End Function

End Class

End Namespace
