' Draws a preview of a beam cross-section into the bitmap img1 through the shared Graphics Graf1
' and shows it in picture box P1. It scales and draws the concrete outline: either a rectangle, or
' a built-up shape from the widths jb and jb_ and the heights jh1 and jh0. It may then shade a
' strip of depth qrx. After that it draws longitudinal bars as circles and transverse stirrup legs
' as lines. Along the way it shows message boxes when cover thickness or transverse bar counts
' fail the checks coded here, and it clamps qrkp. Each exit taken after drawing starts assigns
' img1 to P1.Image, and the pen1 colour and width left at the end persist in that shared field.
Imports System.Drawing.Color
Imports System.Math
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Geometry is in centimetres, multiplied by sh pixels per centimetre, with the section centred
    ''' on P1. The sign kfig (+1 or -1) sets whether the qrkn/qrdn bar row sits at the bottom face
    ''' (+1) or is mirrored to the top (-1); the qrkv/qrdv row is drawn on the face opposite to it.
    ''' </summary>
    Private Sub ris()
        Dim str2 As New Font("Arial", 9)
        ' The brush is recoloured as drawing proceeds: pale fill for concrete, a slightly deeper
        ' shade for the qrx strip, black for bars, and blue when ktra is not 0.
        Dim B1 As New SolidBrush(Color.FromArgb(255, 0, 0))
        Dim sterv, sh, dl1, dl As Double, i As Short, kfig As Short
        ' kxm is the budget of transverse legs or top bars still to draw; every drawn line or bar
        ' lowers it, and the loops stop as soon as it reaches zero.
        Dim b, h, hh, h4, h5, kxm As Double
        ' Bar spacings in drawing units for the qrkn row (krs1) and the qrkv row (krs0), taken
        ' from qrshn1 and qrshv1 divided by 10.
        Dim krs1, krs0 As Double
        Dim s1 As String
        Dim Rec As Rectangle, Rec1 As Rectangle
        Dim v1 As Short = P1.ClientRectangle.Height
        Dim rusk As Short = 0
        ' The qrx strip is kept only when rszo is checked and the two bar rows are not both
        ' non-empty; otherwise its depth is forced to zero.
        If rszo.Checked = False Or (qrkv > 0 And qrkn > 0) Then qrx = 0
        ' Compares OLE colour values, so the routine leaves P1 untouched when Text5 has a red
        ' background.
        If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then Exit Sub
        If kchzs = 1 Then Exit Sub
        kfig = 1
        ' Concrete fill colour; it is also the colour used to refill the outline interior in the
        ' shaped sections below.
        B1.Color = ColorTranslator.FromOle(RGB(255, 255, 192))
        pen1.Color = Color.Black
        pen1.Width = 2
        ' Example: qrshn1 = 50 gives krs1 = 5, so bars in that row are drawn 5 cm apart.
        krs1 = qrshn1 / 10
        krs0 = qrshv1 / 10
        Image1.Visible = False
        Option4.Visible = False
        Option5.Visible = False
        Option6.Visible = False
        ' The whole bitmap is cleared first so that nothing from the previous preview remains
        ' under the new drawing.
        Graf1.Clear(P1.BackColor)
        Text7(40).Visible = False 'дополнительная арматура
        sys9 = sys8
        ' Cover distances to the qrkn row (dl, from Text1(20)) and to the qrkv row (dl1, from
        ' Text1(25)); Val gives 0 for text that is not numeric.
        dl = Val(Text1(20).Text)
        dl1 = Val(Text1(25).Text)
        h4 = 0
        h5 = 0
        If _Toolbar4_Button1.Checked = True Then 'прямоугольное сечение
            ' Metres are converted to centimetres; b is drawn vertically and h horizontally.
            b = Val(Text1(0).Text) * 100
            h = Val(Text1(1).Text) * 100
            ' The scale is the smaller of the two fits, keeping a 30 px margin. Example: P1 of
            ' 400×300 with h = 30 and b = 60 gives 370/30 = 12.3 and 270/60 = 4.5, so sh = 4.5 and
            ' the rectangle is 135×270 px.
            sh = (P1.Width - 30) / h
            sterv = (P1.Height - 30) / b
            If sterv < sh Then sh = sterv
            ' Left edge = P1.Width/2 − h·sh/2 and top edge = P1.Height/2 − b·sh/2, which centres
            ' the section; the outline is drawn after the fill so the border stays visible.
            Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h * sh), CSng(b * sh))
            Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h * sh), CSng(b * sh))
            ' With kot = 2 only the dimensions are labelled and the routine returns before any
            ' bars, strips or checks.
            If kot = 2 Then 'задание размеров сечения
                ' The labels sit at fixed pixel offsets from the centre and show the raw metre
                ' values formatted to two decimals.
                Graf1.DrawString(Format(Val(Text1(1).Text), "0.00") & "м", str2, Brushes.Black, CInt((P1.Width / 2) - 250), CInt((P1.Height / 2) - (b * sh / 2) + 50))
                Graf1.DrawString(Format(Val(Text1(0).Text), "0.00") & "м", str2, Brushes.Black, CInt((P1.Width / 2) - (h * sh / 2) + 50), CInt((P1.Height / 2) - 100))
                P1.Image = img1
                Exit Sub
            End If
        Else
            '------------------------построение двутавра----------------------------------------------------
            b = Val(Text1(0).Text) * 100
            h = Val(Text1(1).Text) * 100
            ' The horizontal scale here comes from the wider of jb and jb_, not from h, so both
            ' parts fit across P1.
            hh = jb
            If jb_ > jb Then hh = jb_
            h4 = jb
            h5 = jb_
            sh = (P1.Width - 30) / hh
            sterv = (P1.Height - 30) / b
            If sterv < sh Then sh = sterv
            ' The overall b×h bounding outline is drawn first; the parts of the chosen shape are
            ' drawn over it.
            Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h * sh), CSng(b * sh))
            Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h * sh), CSng(b * sh))
            If _Toolbar4_Button2.Checked = True Then 'Тавр
                ' Tee: the part of width jb and height jh1 sits flush with the bottom face, and
                ' the part of width jb_ hangs from the top face with height b − jh1 − jh0.
                ' Example: b = 60, jh1 = 15, jh0 = 10 gives parts spanning 45–60 and 0–35 cm from
                ' the top.
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h4 * sh / 2)), CSng((P1.Height / 2) + (((b / 2) - jh1) * sh)), CSng(h4 * sh), CSng(jh1 * sh))
                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h4 * sh / 2)), CSng((P1.Height / 2) + (((b / 2) - jh1) * sh)), CSng(h4 * sh), CSng(jh1 * sh))
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h5 * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h5 * sh), CSng((b - jh1 - jh0) * sh))
                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h5 * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h5 * sh), CSng((b - jh1 - jh0) * sh))
                ' The pen is set to the fill colour around the inset refill of the bounding
                ' rectangle and is put back to black for later outlines.
                pen1.Color = ColorTranslator.FromOle(RGB(255, 255, 192))
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h * sh / 2) + 1), CSng((P1.Height / 2) - (b * sh / 2) + 1), CSng(h * sh - 2), CSng(b * sh - 2))
                pen1.Color = Color.Black
            End If
            If _Toolbar4_Button3.Checked = True Then 'двутавр
                ' I-section: one part of width jb_ running from the top face down b − jh0.
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h5 * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h5 * sh), CSng((b - jh0) * sh))
                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h5 * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h5 * sh), CSng((b - jh0) * sh))
                pen1.Color = ColorTranslator.FromOle(RGB(255, 255, 192))
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h * sh / 2) + 1), CSng((P1.Height / 2) - (b * sh / 2) + 1), CSng(h * sh - 2), CSng(b * sh - 2))
                pen1.Color = Color.Black
            End If
            If _Toolbar4_Button4.Checked = True Then 'швеллер
                ' Channel: the y offset b/2 − (b − jh0) equals jh0 − b/2, so the part of width jb
                ' starts jh0 below the top face and ends at the bottom face.
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h4 * sh / 2)), CSng((P1.Height / 2) + (((b / 2) - (b - jh0)) * sh)), CSng(h4 * sh), CSng((b - jh0) * sh))
                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h4 * sh / 2)), CSng((P1.Height / 2) + (((b / 2) - (b - jh0)) * sh)), CSng(h4 * sh), CSng((b - jh0) * sh))
                pen1.Color = ColorTranslator.FromOle(RGB(255, 255, 192))
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h * sh / 2) + 1), CSng((P1.Height / 2) - (b * sh / 2) + 1), CSng(h * sh - 2), CSng(b * sh - 2))
                pen1.Color = Color.Black
            End If
            ' Shaped sections never show the qrx strip.
            qrx = 0
        End If
        '============================построение арматурных стержней=========================================================
        If qrkv = 0 And qrkn = 0 Then
            ' With no bars in either row, the picture holds only the outline.
            P1.Image = img1
            Exit Sub
        End If
        ' This branch selects the mirrored layout (kfig = -1) and shades the strip at the bottom
        ' face; for ktipr = 2, kfig is set back to 1 after the strip, so the strip stays at the
        ' bottom while the bars are not mirrored.
        If ktipr = 1 Or ktipr = 2 Or (kfw = 9960 And ktr = 0 And (krs = 3 Or krs = 4 Or ((krs = 1 Or krs = 2) And qrkv > 0 And qrkn > 0))) Then
            kfig = -1
            pen1.Width = 2
            B1.Color = ColorTranslator.FromOle(RGB(255, 255, 128))
            ' Rec is the strip along the top face and Rec1 the strip along the bottom face; the
            ' Double expressions are converted implicitly to the Integer arguments of Rectangle.
            Rec = New Rectangle((P1.Width / 2) - (h * sh / 2), (P1.Height / 2) - (b * sh / 2), h * sh, qrx * sh)
            Rec1 = New Rectangle((P1.Width / 2) - (h * sh / 2), (P1.Height / 2) + (b * sh / 2) - (qrx * sh), h * sh, qrx * sh)
            ' kfig was set to -1 just above, so Rec1 is the strip drawn here.
            If kfig = 1 Then 'вверх
                ' The strip is drawn only when 0 < qrx < b, so a zero or full-depth strip is
                ' skipped.
                If qrx > 0 And qrx < b Then Graf1.FillRectangle(B1, Rec)
                If qrx > 0 And qrx < b Then Graf1.DrawRectangle(pen1, Rec)
            Else
                If qrx > 0 And qrx < b Then Graf1.FillRectangle(B1, Rec1)
                If qrx > 0 And qrx < b Then Graf1.DrawRectangle(pen1, Rec1)
            End If
            If ktipr = 2 Then kfig = 1
        Else
            ' In every other case the strip, if any, is shaded along the top face.
            pen1.Width = 2
            B1.Color = ColorTranslator.FromOle(RGB(255, 255, 128))
            If qrx > 0 And qrx < b Then
                Graf1.FillRectangle(B1, CSng((P1.Width / 2) - (h * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h * sh), CSng(qrx * sh))
                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (h * sh / 2)), CSng((P1.Height / 2) - (b * sh / 2)), CSng(h * sh), CSng(qrx * sh))
            End If
        End If
        '=========================================================================================================
        B1.Color = Color.Black
        ' Thin pen for bar outlines and stirrup legs.
        pen1.Width = 1
        'Проверка достаточности выбранного диаметра+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If ((qrkp > qrkn And qrkn > 0) Or (qrkp > qrkv And qrkv > 0)) And rsh.Checked = True And Val(kst3.Text) > 0 And dfr.Checked = True Then
            MsgBox("Внимание! Количество заданных поперечных стержней превысило количество продольных стержней в одном ряду!", MsgBoxStyle.Critical, "Сварные хомуты")
        End If
        ' Bent stirrups (rgh) allow up to twice the bars in a row before the warning.
        If ((qrkp > qrkn * 2 And qrkn > 0) Or (qrkp > qrkv * 2 And qrkv > 0)) And rgh.Checked = True And Val(kst3.Text) > 0 And dfr.Checked = True Then
            MsgBox("Внимание! Количество заданных поперечных стержней превысило количество продольных стержней в одном ряду более чем в два раза!", MsgBoxStyle.Critical, "Гнутые хомуты")
        End If
        'Проверка условий построения+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If qrkn <> 0 Then
            ' Cover checks for this row run only while hdurr is unchecked.
            If hdurr.Checked = False Then 'не проверяем защитный слой продольной арматуры по заданным размерам сечения
                'проверка достаточности задания защитного слоя бетона+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                If kfig = 1 Then s1 = "нижней" : dl = Val(Text1(20).Text) Else dl = Val(Text1(25).Text) : s1 = "верхней"
                If kpod = 0 And ktra = 0 And iogne <> 3 Then
                    ' The diameter is truncated to 0.1 before use. Example: qrdn = 1.64 becomes
                    ' 1.6; with dl = 2.0 the clear cover is 2.0 − 0.8 = 1.2 < 1.6, so the warning
                    ' appears.
                    If dl - Int(qrdn * 10) / 10 / 2 < Int(qrdn * 10) / 10 Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры меньше диаметра стержня ! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    ' Each rt1 option sets a minimum clear cover. The limits 1.99, 2.49, 2.99 and
                    ' 3.99 let a clear cover of exactly 2, 2.5, 3 or 4 pass.
                    If dl - Int(qrdn * 10) / 10 / 2 < 1.99 And rt1(0).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 2см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl - Int(qrdn * 10) / 10 / 2 < 2.49 And rt1(1).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 2.5см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl - Int(qrdn * 10) / 10 / 2 < 2.99 And rt1(2).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 3см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl - Int(qrdn * 10) / 10 / 2 < 3.99 And rt1(3).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 4см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                End If
                ' When ktra = 1 the checks differ: after the diameter check, only the rt1(0) case
                ' is tested, and its minimum is 2.5 cm.
                If kpod = 0 And ktra = 1 And iogne <> 3 Then
                    If dl - Int(qrdn * 10) / 10 / 2 < Int(qrdn * 10) / 10 Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры меньше диаметра стержня ! (требования п.8.2.2 СП295.1325800.2017)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl - Int(qrdn * 10) / 10 / 2 < 2.49 And rt1(0).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 2.5см! (требования п.8.2.2 СП295.1325800.2017)", MsgBoxStyle.Exclamation, "Конструирование")
                End If
            End If
            'Проверяем возможность расстановки стержней+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            If rsh.Checked = True Then
                ' qrkp is not declared in this routine, so the clamped count stays after it
                ' returns: at most qrkn for welded stirrups, or 2·qrkn otherwise.
                If qrkp > qrkn And qrkn > 0 Then qrkp = qrkn
            Else
                If qrkp > qrkn * 2 And qrkn > 0 Then qrkp = qrkn * 2
            End If
            ' The leg budget starts at the clamped number of transverse bars.
            kxm = qrkp 'из табл.2 ГОСТ19128-2014
            ' Shaped sections get no drawn legs; the extra-reinforcement label Text7(40) is shown
            ' instead when transverse bars exist.
            If _Toolbar4_Button1.Checked = False Then 'сечение не прямоугольное
                kxm = 0
                If qrkp > 0 Then Text7(40).Visible = True 'дополнительная арматура
            End If
            ' The same happens when the two cover fields differ.
            If Val(Text1(20).Text) <> Val(Text1(25).Text) Then 'однорядная проверка не проходит
                kxm = 0
                If qrkp > 0 Then Text7(40).Visible = True 'дополнительная арматура
            End If
            ' A single bar sits on the centre line and is drawn only when kfig = 1.
            If qrkn = 1 Then 'один стержень по центру 
                If ktra = 0 Then
                    pen1.Color = Color.Black
                Else
                    pen1.Color = Color.Blue
                    B1.Color = Color.Blue
                End If
                If kfig = 1 Then
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                End If
                pen1.Color = Color.Black
                ' Legs are drawn when the rows have equal counts or krzv = 1, legs remain and ivn
                ' = 0. They run from this row's bar level to the opposite row; with qrkp ≥ 2 a
                ' line is drawn at each edge of the bar.
                If (qrkn = qrkv Or krzv = 1) And kxm > 0 And ivn = 0 Then 'лестничка 
                    If qrkp = 1 Then Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)), CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh * kfig)))
                    If qrkp >= 2 Then Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)), CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh * kfig)))
                    If qrkp >= 2 Then Graf1.DrawLine(pen1, CSng((P1.Width / 2) + (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)), CSng((P1.Width / 2) + (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh) * kfig))
                End If
            End If
            ' Odd count test. Example: qrkn = 5 gives 2.5 ≠ 2, so there is a centre bar plus
            ' pairs.
            If qrkn > 1 And qrkn / 2 <> Int(qrkn / 2) Then 'расстановка стержней в один ряд при n=3,5 и т.д.
                If ktra = 0 Then
                    pen1.Color = Color.Black
                Else
                    pen1.Color = Color.Blue
                    B1.Color = Color.Blue
                End If
                ' Centre bar of the odd row; an ellipse is given by its bounding box, so the left
                ' edge is the centre minus half the diameter.
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                pen1.Color = Color.Black
                If (qrkn = qrkv Or krzv = 1) And qrkp > 0 And ivn = 0 Then 'лестничка
                    ' One centre leg takes up an odd leftover. Example: qrkn = 3 with bent
                    ' stirrups and qrkp = 5 draws one centre line and leaves kxm = 4 for the outer
                    ' pairs.
                    If (qrkp = qrkn * 2 - 1 And rgh.Checked = True) Or (qrkp = qrkn And rsh.Checked = True) Then
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)), CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh * kfig)))
                        kxm = kxm - 1
                    End If
                    ' With bent stirrups and at least 2·qrkn legs, both sides of the centre bar
                    ' get a line and two units of the budget are used.
                    If qrkp >= qrkn * 2 And rgh.Checked = True Then
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)), CSng((P1.Width / 2) - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh * kfig)))
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) + (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)), CSng((P1.Width / 2) + (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh * kfig)))
                        kxm = kxm - 2
                    End If
                End If
                ' Pairs sit at ±i·krs1 from the centre. Example: qrkn = 5 and krs1 = 5 give i = 1,
                ' 2, so bars at 0, ±5 and ±10 cm.
                For i = 1 To (qrkn - 1) / 2 Step 1
                    If ktra = 0 Then
                        pen1.Color = Color.Black
                    Else
                        pen1.Color = Color.Blue
                        B1.Color = Color.Blue
                    End If
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) + (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) + (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (((b / 2) - dl) * sh * kfig) - (qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    pen1.Color = Color.Black
                Next
                ' Outer-edge legs, from the outermost pair inward. Each runs from the face side of
                ' a bar at offset krs1·i to the inner side of the opposite row at krs0·i, so
                ' unequal spacings give sloping lines.
                If (qrkn = qrkv Or krzv = 1) And kxm > 0 And ivn = 0 Then 'лестничка
                    For i = (qrkn - 1) / 2 To 1 Step -1
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) - (krs0 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                        kxm = kxm - 1
                        ' Stopping here when the budget runs out can leave a left leg without its
                        ' mirror.
                        If kxm = 0 Then Exit For
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) + (krs1 * i * sh) + (qrdn / 2) * sh), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) + (krs0 * i * sh) + (qrdn / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                        ' At the outermost pair with bent stirrups, a closed outline is added from
                        ' the bar edges on one face to those on the other.
                        If i = (qrkn - 1) / 2 And rgh.Checked = True Then 'дополнение к вертикальным стержням
                            rusk = 1
                            If kfig = 1 Then
                                ' Width 2·CInt(krs1·i·sh + d/2·sh) spans both outer bar edges.
                                ' Height adds both centre-to-row distances and both half
                                ' diameters.
                                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh) - (qrdv / 2) * sh), 2 * CInt(krs1 * i * sh + (qrdn / 2) * sh), CSng(((b / 2) - dl1) * sh + (qrdv / 2) * sh + ((b / 2) - dl) * sh + (qrdn / 2) * sh))
                            End If
                            If kfig = -1 Then
                                ' In the mirrored case the width combines the krs1·i and krs0·i
                                ' offsets.
                                Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (krs1 * i * sh) - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl) * sh) - (qrdn / 2) * sh), CSng((krs1 * i * sh) + (qrdn / 2) * sh + ((krs0 * i * sh) + (qrdn / 2) * sh)), CSng(((b / 2) - dl1) * sh + (qrdv / 2) * sh + ((b / 2) - dl) * sh + (qrdn / 2) * sh))
                            End If
                            sys9 = sys8
                            rusk = 0
                        End If
                        kxm = kxm - 1
                        If kxm = 0 Then Exit For
                    Next
                End If
                ' Any budget left goes to legs on the inner edges of the same pairs, working from
                ' the centre outward.
                If (qrkn = qrkv Or krzv = 1) And kxm > 0 And ivn = 0 Then
                    For i = 1 To (qrkn - 1) / 2 Step 1
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (krs1 * i * sh) + ((qrdn / 2) * sh)), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) - (krs0 * i * sh) + ((qrdn / 2) * sh)), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) + (qrdv / 2) * sh)))
                        kxm = kxm - 1
                        If kxm = 0 Then Exit For
                        Graf1.DrawLine(pen1, CSng((P1.Width / 2) + (krs1 * i * sh) - ((qrdn / 2) * sh)), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) + (krs0 * i * sh) - ((qrdn / 2) * sh)), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                        kxm = kxm - 1
                        If kxm = 0 Then Exit For
                    Next
                End If
            End If
            ' Even count: no centre bar; the pairs straddle the centre line.
            If qrkn > 1 And qrkn / 2 = Int(qrkn / 2) Then 'расстановка стержней в два ряда n=2,4 и т.д.
                If ktra = 0 Then
                    pen1.Color = Color.Black
                Else
                    pen1.Color = Color.Blue
                    B1.Color = Color.Blue
                End If
                For i = 1 To qrkn / 2 Step 1
                    ' Offsets are ±(krs1/2 + krs1·(i−1)); with qrkn = 4 and krs1 = 5 they are ±2.5
                    ' and ±7.5 cm. CInt rounds these positions to whole pixels.
                    Graf1.FillEllipse(B1, CInt((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh) - CInt((qrdn / 2) * sh), CInt((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)) - CInt((qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.DrawEllipse(pen1, CInt((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh) - CInt((qrdn / 2) * sh), CInt((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)) - CInt((qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.FillEllipse(B1, CInt((P1.Width / 2) + (krs1 / 2 + krs1 * (i - 1)) * sh) - CInt((qrdn / 2) * sh), CInt((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)) - CInt((qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                    Graf1.DrawEllipse(pen1, CInt((P1.Width / 2) + (krs1 / 2 + krs1 * (i - 1)) * sh) - CInt((qrdn / 2) * sh), CInt((P1.Height / 2) + (((b / 2) - dl) * sh * kfig)) - CInt((qrdn / 2) * sh), CSng(qrdn * sh), CSng(qrdn * sh))
                Next
                pen1.Color = Color.Black
            End If
            ' Outer-edge legs for the straddling pairs, from the outermost pair inward, using the
            ' same offsets as the bars.
            If (qrkn = qrkv Or krzv = 1) And kxm > 0 And ivn = 0 Then 'лестничка 
                For i = qrkn / 2 To 1 Step -1
                    Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh - (qrdn / 2) * sh), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh - (qrdn / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                    kxm = kxm - 1
                    If kxm = 0 Then Exit For
                    Graf1.DrawLine(pen1, CSng((P1.Width / 2) + (krs1 / 2 + krs1 * (i - 1)) * sh + (qrdn / 2) * sh), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) + (krs1 / 2 + krs1 * (i - 1)) * sh + (qrdn / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                    ' At the outermost pair with bent stirrups, a closed outline spans both outer
                    ' bars and both rows.
                    If i = qrkn / 2 And rgh.Checked = True Then 'дополнение к вертикальным стержням
                        rusk = 1
                        If kfig = 1 Then
                            Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl1) * sh) - (qrdv / 2) * sh), 2 * CInt((krs1 / 2 + krs1 * (i - 1)) * sh + (qrdn / 2) * sh), CSng(((b / 2) - dl1) * sh + (qrdv / 2) * sh + ((b / 2) - dl) * sh + (qrdn / 2) * sh))
                        End If
                        If kfig = -1 Then
                            Graf1.DrawRectangle(pen1, CSng((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh - (qrdn / 2) * sh), CSng((P1.Height / 2) - (((b / 2) - dl) * sh) + (qrdn / 2) * sh), 2 * CInt((krs1 / 2 + krs1 * (i - 1)) * sh + (qrdn / 2) * sh), CSng(((b / 2) - dl1) * sh + (qrdv / 2) * sh + ((b / 2) - dl) * sh + (qrdn / 2) * sh))
                        End If
                        rusk = 0
                    End If
                    ' Together with the left leg above, each full iteration uses two units of the
                    ' budget.
                    kxm = kxm - 1
                    If kxm = 0 Then Exit For
                Next
            Else : If kxm > 0 Then Text7(40).Visible = True 'дополнительная арматура
            End If
            'расстановка на "лестнички"
            If (qrkn = qrkv Or krzv = 1) And kxm > 0 And ivn = 0 Then
                ' Legs left over go to the inner edges, from the centre outward.
                For i = 1 To qrkn / 2 Step 1
                    Graf1.DrawLine(pen1, CSng((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh + (qrdn / 2) * sh), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) - (krs1 / 2 + krs1 * (i - 1)) * sh + (qrdn / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                    kxm = kxm - 1
                    If kxm = 0 Then Exit For
                    Graf1.DrawLine(pen1, CSng((P1.Width / 2) + (krs1 / 2 + krs1 * (i - 1)) * sh - (qrdn / 2) * sh), CSng((P1.Height / 2) + (kfig * ((((b / 2) - dl) * sh) + (qrdn / 2) * sh))), CSng((P1.Width / 2) + (krs1 / 2 + krs1 * (i - 1)) * sh - (qrdn / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh) - (qrdv / 2) * sh)))
                    kxm = kxm - 1
                    If kxm = 0 Then Exit For
                Next
            End If
        End If
        '***********************расстановка верхних стержней************************************************
        If qrkv <> 0 Then
            ' Cover checks for the opposite row; here they depend only on hdurr and kpod.
            If hdurr.Checked = False Then 'не проверяем защитный слой продольной арматуры по заданным размерам сечения
                'проверка достаточности задания защитного слоя бетона+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                If kfig = -1 Then s1 = "нижней" : dl1 = Val(Text1(20).Text) Else s1 = "верхней" : dl1 = Val(Text1(25).Text)
                If kpod = 0 Then
                    If dl1 - Int(qrdv * 10) / 10 / 2 < Int(qrdv * 10) / 10 Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры меньше диаметра стержня ! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl1 - Int(qrdv * 10) / 10 / 2 < 1.99 And rt1(0).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 2см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl1 - Int(qrdv * 10) / 10 / 2 < 2.49 And rt1(1).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 2.5см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl1 - Int(qrdv * 10) / 10 / 2 < 2.99 And rt1(2).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 3см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                    If dl1 - Int(qrdv * 10) / 10 / 2 < 3.99 And rt1(3).Checked = True Then MsgBox("Внимание! Толщина защитного слоя для " & s1 & " арматуры при заданных условиях эксплуатации не должна быть меньше 4см! (требования п.10.3.2 СП63.13330.2018)", MsgBoxStyle.Exclamation, "Конструирование")
                End If
            End If
            '----------------------------без вставном угловых стержней------------------------------------------------
            If krzv = 1 Then GoTo prodva
            '--------------------------------------------------------------------------------------------------
            If qrkv = 1 Then 'один стержень по центру 
                ' With krzv = 1 the jump above skips these layouts. This one places a single bar
                ' on the centre line.
                If ktra = 0 Then
                    pen1.Color = Color.Black
                Else
                    pen1.Color = Color.Blue
                    B1.Color = Color.Blue
                End If
                ' y = centre − kfig·(b/2 − dl1)·sh, which puts this row on the face opposite the
                ' qrkn row.
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (qrdv / 2) * sh), CSng((P1.Height / 2) - (kfig * (((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (qrdv / 2) * sh), CSng((P1.Height / 2) - (kfig * (((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                pen1.Color = Color.Black
            End If
            ' Odd count: a centre bar plus pairs at ±i·krs0, mirroring the scheme of the other
            ' row.
            If qrkv > 1 And qrkv / 2 <> Int(qrkv / 2) Then 'расстановка стержней в один ряд при n=3,5 и т.д.
                If ktra = 0 Then
                    pen1.Color = Color.Black
                Else
                    pen1.Color = Color.Blue
                    B1.Color = Color.Blue
                End If
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                For i = 1 To (qrkv - 1) / 2 Step 1
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) + (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) + (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Next
                pen1.Color = Color.Black
            End If
            If qrkv > 1 And qrkv / 2 = Int(qrkv / 2) Then 'расстановка стержней в два ряда n=2,4 и т.д.
                If ktra = 0 Then
                    pen1.Color = Color.Black
                Else
                    pen1.Color = Color.Blue
                    B1.Color = Color.Blue
                End If
                For i = 1 To qrkv / 2 Step 1
                    ' Even count: offsets ±(krs0/2 + krs0·(i−1)), as in the other row.
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                    Graf1.FillEllipse(B1, CSng((P1.Width / 2) + (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                    Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) + (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Next
                pen1.Color = Color.Black
            End If
            ' For shaped sections with ixm = 1, the extra-reinforcement label is shown.
            If _Toolbar4_Button1.Checked = False And ixm = 1 Then Text7(40).Visible = True 'дополнительная арматура
            ' Jumps past the krzv layout so the row is not drawn twice.
            GoTo prod6
        End If
' Reached when krzv = 1, or when qrkv = 0; in the second case both blocks below need qrkv > 1 and
' draw nothing. Bars here take the parity and count of the qrkn row but the krs0 spacing, placed
' outermost first.
prodva: '*****************без вставки угловых стержней*****************
        ' Here the budget limits the number of bars. Example: qrkn = 5 and qrkp = 2 draw only the
        ' two bars at ±2·krs0, then the loop exits.
        kxm = qrkp
        If qrkv > 1 And qrkn / 2 <> Int(qrkn / 2) Then 'расстановка стержней в один ряд при n=3,5 и т.д.
            If ktra = 0 Then
                pen1.Color = Color.Black
            Else
                pen1.Color = Color.Blue
                B1.Color = Color.Blue
            End If
            For i = (qrkn - 1) / 2 To 1 Step -1
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                ' Each bar drawn lowers the budget, so with an odd qrkp the last left bar is drawn
                ' without its right-hand partner.
                kxm = kxm - 1
                If kxm = 0 Then Exit For
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) + (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) + (krs0 * i * sh) - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                kxm = kxm - 1
                If kxm = 0 Then Exit For
            Next
            pen1.Color = Color.Black
        End If
        If qrkv > 1 And qrkn / 2 = Int(qrkn / 2) Then 'расстановка стержней в два ряда n=2,4 и т.д.
            If ktra = 0 Then
                pen1.Color = Color.Black
            Else
                pen1.Color = Color.Blue
                B1.Color = Color.Blue
            End If
            For i = (qrkn) / 2 To 1 Step -1
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) - (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) - (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                kxm = kxm - 1
                sys9 = sys8
                If kxm = 0 Then Exit For
                Graf1.FillEllipse(B1, CSng((P1.Width / 2) + (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                Graf1.DrawEllipse(pen1, CSng((P1.Width / 2) + (krs0 / 2 + krs0 * (i - 1)) * sh - (qrdv / 2) * sh), CSng((P1.Height / 2) - kfig * ((((b / 2) - dl1) * sh)) - (qrdv / 2) * sh), CSng(qrdv * sh), CSng(qrdv * sh))
                kxm = kxm - 1
                If kxm = 0 Then Exit For
            Next
            pen1.Color = Color.Black
        End If
' Reassigning img1 makes the picture box show the bitmap drawn through Graf1.
prod6:
        P1.Visible = True
        P1.Image = img1
    End Sub

End Class
End Namespace
