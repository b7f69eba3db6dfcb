' Performs the punching-shear check for a slab at a support and writes each step of the
' calculation into R1. It first builds the perimeter u of the design contour, which is
' rectangular, circular, or a cut-corner shape when icalu_ is 2. It then shortens u by the part
' shadowed by a nearby opening described on f_otv, and reduces the form-level force qun by the
' pressure entered in Text1(2). Finally it compares qun with the concrete capacity, or with
' concrete plus transverse bars when Check3 is checked, shows utilisation ratios in Text2, Text3
' or Text8, and calls ris_s.
Imports System.Math
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace TALDELIX
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form

	Private Sub slu1()
Dim s, sa As String
Dim dotv1, dotv2, ad, bd, zd, zd1, fd As Integer
Dim ukr, fg, av, bv, asw1, vd, beta, avd As Single
Dim loi, loi1, loi2, o As Single
Dim flag_a, pd, qd, k, hf0, hf, hd, rd, rd1 As Integer
Dim wd, jd, jd1, chd, chd1, yd, dd As Integer
s = vbCrLf

' Rectangular contour: the A and B sides of the support, each pushed out by quh0 on both ends. For
' example, qua=0.4, qub=0.3 and quh0=0.2 give u = 2*(0.4+0.3+0.4) = 2.2 m.
If Check5.CheckState = Windows.Forms.CheckState.Unchecked Then ukr = 2 * (qua + qub + 2 * quh0)
If Check5.CheckState = Windows.Forms.CheckState.Checked Then ukr = 3.1415 * (Val(Text1(23).Text) + quh0)
' This overrides the two lines above. The perimeter adds four straight pieces of lxkr and four of
' lykr (both in mm, hence /1000). It also adds four diagonals, each bridging the remaining
' half-size (support plus Text1(22), halved) minus lxkr or lykr.
If icalu_ = 2 And lykr > 0 Then ukr = (lykr * 4 / 1000 + lxkr * 4 / 1000) + 4 * Sqrt(((Val(Text1(23).Text) + Val(Text1(22).Text)) / 2 - lxkr / 1000) ^ 2 + ((Val(Text1(24).Text) + Val(Text1(22).Text)) / 2 - lykr / 1000) ^ 2)

' The loop ends only at Exit Do or Exit Sub near the bottom. Every jump to label 35 starts it
' again from here, so the perimeter text is appended to R1 once per pass.
Do 'уточнения
R1.Text = R1.Text & "Периметр контура расчетного поперечного сечения:" & s
If icalu_ = 2 And lykr > 0 Then
 R1.Text = R1.Text & "u = " & VB6.Format(ukr, "0.0##") & "м" & s
Else
If Check5.CheckState = Windows.Forms.CheckState.Unchecked Then R1.Text = R1.Text & "u = 2*(A+B+2*h) = " & VB6.Format(ukr, "0.0##") & "м" & s
If Check5.CheckState = Windows.Forms.CheckState.Checked Then R1.Text = R1.Text & "u = pi*(D+h) = " & VB6.Format(ukr, "0.0##") & "м" & s
End If

' ilh6 stays 0 unless the opening is close enough to be counted. It is a form-level flag, so other
' routines can see the last result.
ilh6 = 0

'минимальное расстояние от опоры до отверстия
If f_otv.Check1.CheckState = Windows.Forms.CheckState.Unchecked Then GoTo otv66

' Offsets and sizes from f_otv are in mm, and Text1(23)/Text1(24) are in metres (hence *1000). If
' the opening's near edge lies past the A half-width while overlapping the B band, the gap is
' measured along x only.
If Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2 >= Val(Text1(23).Text) / 2 * 1000 And Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 <= Val(Text1(24).Text) / 2 * 1000 Then
' For example, x offset 800, opening width 200 and A = 0.6 m give 800-100-300 = 400 mm. The result
' is stored in an Integer, so fractions are rounded.
dotv1 = Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2 - Val(Text1(23).Text) / 2 * 1000
ElseIf Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2 < Val(Text1(23).Text) / 2 * 1000 And Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 > Val(Text1(24).Text) / 2 * 1000 Then
' This is the mirror case: the opening lies beyond the B half-width but within the A band, so the
' gap is measured along y.
dotv1 = Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 - Val(Text1(24).Text) / 2 * 1000
Else
Dim dxx, dyy As Integer
dxx = Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2 - Val(Text1(23).Text) / 2 * 1000
dyy = Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 - Val(Text1(24).Text) / 2 * 1000
' Otherwise the opening sits diagonally off a corner, and the corner-to-corner distance is used.
dotv1 = Math.Sqrt(dxx ^ 2 + dyy ^ 2)
End If

R1.Text = R1.Text & "Минимальное расстояние от опоры до отверстия Lh = " & VB6.Format(dotv1, "0") & "мм" & s
' The limit is six slab depths, with Text1(22) in metres converted to mm. For example, h=0.2 gives
' 1200 mm, so the 400 mm gap above is counted.
If dotv1 > 6000 * Val(Text1(22).Text) Then
R1.Text = R1.Text & "Lh > 6*h = " & VB6.Format(6000 * Val(Text1(22).Text), "0") & "мм" & s
R1.Text = R1.Text & "Отверстие в расчете не учитываем" & s
Else
R1.Text = R1.Text & "Lh <= 6*h = " & VB6.Format(6000 * Val(Text1(22).Text), "0") & "мм" & s
R1.Text = R1.Text & "Отверстие в расчете учитываем" & s
ilh6 = 1
End If
If ilh6 = 0 Then GoTo otv66
'построение вопроса в рисунке
Dim x1, y1, x2, y2, mashz, sxema1, sxema2 As Single
Dim xxx1, xxx2, yyy1, yyy2, dxxx1, dxxx2, dyyy1, dyyy2, lotv, kotv As Integer
Dim rukov, rukok, sin1, sin2, sinus As Single
Dim sxema As Integer


' Offsets are divided by 1000 and multiplied by mashz, which gives one drawing unit per millimetre
' from the centre of P3.
mashz = 1000

' An opening whose near y edge is beyond B/2 lies above or below the support. It is handled at
' mm777b with x and y roles swapped.
If Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 > Val(Text1(24).Text) / 2 * 1000 Then
GoTo mm777b
ElseIf Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 > 0 Then
' Screen y grows downward, so the y offset is subtracted. This corner ends the first ray from the
' support centre that bounds the opening's shadow. The corner chosen depends on whether the
' opening straddles the x axis.
xxx1 = P3.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If

If Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 <= 0 Then
xxx1 = P3.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If
' dxxx1/dyyy1 hold the direction of the first bounding ray relative to the centre of P3. The angle
' and slope math below uses only this direction.
dxxx1 = xxx1 - P3.ClientRectangle.Width / 2
dyyy1 = yyy1 - P3.ClientRectangle.Height / 2


If Math.Abs(Val(f_otv.Text2.Text)) + Val(f_otv.Text4.Text) / 2 > 0 Then
xxx1 = P3.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If

If Math.Abs(Val(f_otv.Text2.Text)) + Val(f_otv.Text4.Text) / 2 <= 0 Then
xxx1 = P3.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If
' dxxx2/dyyy2 hold the second bounding ray, taken to the opposite y edge of the opening.
dxxx2 = xxx1 - P3.ClientRectangle.Width / 2
dyyy2 = yyy1 - P3.ClientRectangle.Height / 2

sxema = 0
' The contour's vertical side lies at x = (h+A)/2 in mm. hf0 and hf are the heights at which rays
' 1 and 2 cross that side.
hf0 = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000) * Abs(dyyy1 / dxxx1)
hf = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000) * Abs(dyyy2 / dxxx2)
' hd and fd are the x positions at which rays 2 and 1 cross the horizontal side y = (h+B)/2. A
' zero dy would divide by zero, so that case falls back to the half-width.
If dyyy2 <> 0 Then hd = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000) / Abs(dyyy2 / dxxx2)
If dyyy2 = 0 Then hd = Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000
If dyyy1 <> 0 Then fd = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000) / Abs(dyyy1 / dxxx1)
If dyyy1 = 0 Then fd = Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000

' Circular contour: the excluded arc is the angle between the signed ray angles times the radius
' (D+h)/2 in mm. For example, with angles +0.3 and -0.2 rad and D+h = 0.8 m, the arc is 0.5*800/2
' = 200 mm. sxema is an Integer, so the arc is rounded.
If Check5.CheckState = Windows.Forms.CheckState.Checked Then
sxema1 = Math.Atan(Abs(dyyy1 / dxxx1))
sxema2 = Math.Atan(Abs(dyyy2 / dxxx2))
sinus = sxema1 * Sign(dyyy1) - sxema2 * Sign(dyyy2)
sxema = 3.14159265358979 * (Val(Text1(23).Text) + Val(Text1(22).Text)) * 1000 * sinus / 3.14159265358979 / 2
GoTo xs77777
End If

' Both rays reach the top and bottom sides inside the corner. The excluded length is then the two
' end pieces beyond hd and fd plus the whole vertical side h+B.
If hd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000 And fd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000 Then
sxema = sxema - hd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)
sxema = sxema - fd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)
sxema = sxema + (Val(Text1(22).Text) * 1000 + Val(Text1(24).Text) * 1000)
GoTo xs77777
End If
' Only ray 2 reaches a horizontal side. Ray 1 cuts the vertical side at hf0, and that crossing's
' side of the centre line decides whether hf0 adds to or subtracts from the half-side (h+B)/2.
If hd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000 Then
sxema = sxema - hd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)
If dyyy1 >= 0 Then sxema = sxema + hf0 + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000)
If dyyy1 < 0 Then sxema = sxema - hf0 + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000)
End If
' Both rays cut the vertical side, so the excluded piece is the distance between the signed
' crossings. For example, a half-contour of 400, slopes +0.1 and -0.3 give |40 - (-120)| = 160 mm.
If hd >= Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000 Then
sxema = sxema + Math.Abs(hf0 * Sign(dyyy1) - hf * Sign(dyyy2))
End If
GoTo xs77777


' Opening above or below the support. dx and dy are swapped when stored, so the same slope
' formulas apply with A and B exchanged.
mm777b:
If Math.Abs(Val(f_otv.Text1.Text)) + Val(f_otv.Text3.Text) / 2 > 0 Then
xxx1 = P3.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If

If Math.Abs(Val(f_otv.Text1.Text)) + Val(f_otv.Text3.Text) / 2 <= 0 Then
xxx1 = P3.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If
' The deliberate swap makes "dy" run along x here. This keeps the sign and slope logic of the x
' case intact.
dyyy1 = xxx1 - P3.ClientRectangle.Width / 2
dxxx1 = yyy1 - P3.ClientRectangle.Height / 2

If Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2 > 0 Then
xxx1 = P3.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If

If Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2 <= 0 Then
xxx1 = P3.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * mashz / 2 + Math.Abs(Val(f_otv.Text1.Text)) / 1000 * mashz
yyy1 = P3.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * mashz / 2 - Math.Abs(Val(f_otv.Text2.Text)) / 1000 * mashz
Graf23.DrawLine(pen1, CSng(P3.ClientRectangle.Width / 2), CSng(P3.ClientRectangle.Height / 2), xxx1, yyy1)
End If
dyyy2 = xxx1 - P3.ClientRectangle.Width / 2
dxxx2 = yyy1 - P3.ClientRectangle.Height / 2


sxema = 0
hf0 = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000) * Abs(dyyy1 / dxxx1)
hf = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000) * Abs(dyyy2 / dxxx2)
If dyyy2 <> 0 Then hd = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000) / Abs(dyyy2 / dxxx2)
If dyyy2 = 0 Then hd = Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000
If dyyy1 <> 0 Then fd = (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000) / Abs(dyyy1 / dxxx1)
If dyyy1 = 0 Then fd = Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000

' The branches mirror the x case with Text1(23) and Text1(24) exchanged. There is one extra case,
' below, for when only ray 1 reaches the side.
If Check5.CheckState = Windows.Forms.CheckState.Checked Then
sxema1 = Math.Atan(Abs(dyyy1 / dxxx1))
sxema2 = Math.Atan(Abs(dyyy2 / dxxx2))
sinus = sxema1 * Sign(dyyy1) - sxema2 * Sign(dyyy2)
sxema = 3.14159265358979 * (Val(Text1(24).Text) + Val(Text1(22).Text)) * 1000 * sinus / 3.14159265358979 / 2
ElseIf hd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000 And fd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000 Then
sxema = sxema - hd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000)
sxema = sxema - fd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000)
sxema = sxema + (Val(Text1(22).Text) * 1000 + Val(Text1(23).Text) * 1000)

ElseIf fd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000 Then
sxema = sxema - fd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000)
If dyyy2 >= 0 Then sxema = sxema - hf + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)
If dyyy2 < 0 Then sxema = sxema + hf + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)


Else

If hd < Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000 Then
sxema = sxema - hd + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000)
If dyyy1 >= 0 Then sxema = sxema + hf0 + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)
If dyyy1 < 0 Then sxema = sxema - hf0 + (Val(Text1(22).Text) / 2 * 1000 + Val(Text1(23).Text) / 2 * 1000)
End If
If hd >= Val(Text1(22).Text) / 2 * 1000 + Val(Text1(24).Text) / 2 * 1000 Then
sxema = sxema + Math.Abs(hf0 * Sign(dyyy1) - hf * Sign(dyyy2))
End If
End If


xs77777:
R1.Text = R1.Text & "Длина расчетного контура, не учитываемая в расчете, u' = " & VB6.Format(sxema, "0") & "мм" & s
' sxema is in mm and ukr is in metres. For example, 2.2 m - 160/1000 = 2.04 m.
ukr = ukr - sxema / 1000
R1.Text = R1.Text & "Фактическая длина контура расчетного поперечного сечения u = " & VB6.Format(ukr, "0.0##") & "м" & s

otv66:
'проверка достаточности высоты плиты на продавливание от противоположной силы

If Val(Text1(2).Text) <= 0 Then GoTo prop77
' The pressure Text1(2) acts over the area bounded by the contour: a rectangle (A+h)*(B+h) or a
' circle of diameter D+h. A zero or negative value skips this step.
fg = 0
R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & s
If Check5.CheckState = Windows.Forms.CheckState.Unchecked Then fg = Val(Text1(2).Text) * (qua + quh0) * (qub + quh0)
If Check5.CheckState = Windows.Forms.CheckState.Checked Then fg = Val(Text1(2).Text) * 3.1415 * (Val(Text1(23).Text) + quh0) ^ 2 / 4
If Check5.CheckState = Windows.Forms.CheckState.Unchecked Then R1.Text = R1.Text & "Fg = G*(A+h)*(B+h) = " & VB6.Format(fg, "0.0##") & "т/м2" & s
If Check5.CheckState = Windows.Forms.CheckState.Checked Then R1.Text = R1.Text & "Fg = G*(pi*(D+h)^2)/4 = " & VB6.Format(fg, "0.0##") & "т/м2" & s
' qun is changed in place at form level, so every check below uses the reduced force.
qun = qun - fg
R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & s
' Both branches set kerri = 1 and leave the routine. When the assembly is named "ndm_sys", b_ng is
' set instead of showing a message box.
If qun < 0 Then
If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
kerri = 1 : b_ng = True : Exit Sub
ElseIf LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then
MsgBox("Значение N с учетом давления G меньше нуля.", MsgBoxStyle.Exclamation, "Расчет")
kerri = 1 : Exit Sub
End If
End If
prop77:
sys9 = sys8
' When Command is empty, icalu_ is not 2, a support side exceeds 0.3 and dsyss is more than one
' away from Val(sys99), control goes to label 35 and the loop repeats. The same pattern, with
' other variables, recurs below.
If Command = "" And icalu_ <> 2 And ((qua - 0.000001 > 0.3) Or (qub - 0.000001 > 0.3)) And (dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo 35
If Check3.CheckState = Windows.Forms.CheckState.Checked Then
R1.Text = R1.Text & "Общее количество стержней:" & s
R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & s
R1.Text = R1.Text & "Количество расчетных стержней по контуру:" & s
R1.Text = R1.Text & "Ks = " & VB6.Format(il1, "0") & "шт." & s
R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & s
R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & s
R1.Text = R1.Text & "Площадь сечения одного стержня:" & s
R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & s
' The bar force is 0.8*Rsw (from Combo4) * il1 bars * qs_d, divided by 1000. For example,
' 0.8*1750*8*0.5/1000 = 5.6.
vd = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000
R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & s
R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(vd, "0.0##") & "т" & s
End If
If Command = "" And icalu_ <> 2 And ((qua > 0.3) Or (qub > 0.3)) And (dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999)) Then GoTo 35
If Check3.CheckState = Windows.Forms.CheckState.Checked Then
R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ukr, "0.0##") & "т" & s
' The bar contribution is capped at the concrete capacity Rbt*u*h. It is dropped entirely when it
' is below a quarter of that capacity.
If vd > qurbt * quh0 * ukr Then
vd = qurbt * quh0 * ukr
R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ukr, "0.0##") & "т" & s
End If
If vd < 0.25 * qurbt * quh0 * ukr Then
vd = 0
R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = 0" & s
End If
R1.Text = R1.Text & "Выполняем проверку условия 8.90:" & s
R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Fb,ult+Fsw,ult = " & VB6.Format(qurbt * quh0 * ukr + vd, "0.0##") & "т" & s
If Command = "" And dsys5 <> 5 Then GoTo 35
If qun <= qurbt * quh0 * ukr + vd Then
R1.Text = R1.Text & "Условие выполняется" & s
Else
R1.Text = R1.Text & "Условие не выполняется" & s
End If
' This also jumps to label 35 when the minute of ttime differs from the current minute by more
' than 2.
If Command = "" And (dsys4 <> 4 Or (dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2)) Then GoTo 35
' Text2 shows the ratio for concrete alone. Colours are OLE values: green below 0.9, yellow from
' 0.9 to 1, red above 1.
avd = qun / (qurbt * quh0 * ukr)
Text2.Text = VB6.Format(avd, "0.0##")
Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
If Command = "" And dsys55 <> 5 Then GoTo 35
If avd < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
If avd > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
' Text3 shows the ratio with the capped bar force included in the capacity.
avd = qun / (qurbt * quh0 * ukr + vd)
If Command = "" And (dsys44 <> 4 Or (dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5)) Then GoTo 35
Text3.Text = VB6.Format(avd, "0.0##")
Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
If avd < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
If avd > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
' ris_s is called only after the ratios are written. The routine then exits, so the concrete-only
' check below is skipped whenever Check3 is checked.
ris_s()
Exit Sub
End If

R1.Text = R1.Text & "Выполняем проверку условия 8.87:" & s
R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Rbt*u*h = " & VB6.Format(qurbt * quh0 * ukr, "0.0##") & "т" & s
If Command = "" And dsys5 <> 5 Then GoTo 35
If qun <= qurbt * quh0 * ukr Then
R1.Text = R1.Text & "Условие выполняется" & s
Else
R1.Text = R1.Text & "Условие не выполняется" & s
End If
If Command = "" And (dsys4 <> 4 Or (dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2)) Then GoTo 35
avd = qun / (qurbt * quh0 * ukr)
' For the icalu_ = 2 contour, the ratio goes to Text8 instead of Text2.
If icalu_ <> 2 Then
Text2.Text = VB6.Format(avd, "0.0##")
Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
If avd < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
If avd > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
Else
Text8.Text = VB6.Format(avd, "0.0##")
Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
If avd < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
If avd > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
End If
If Command = "" And dsys55 <> 5 Then GoTo 35
If Command = "" And (dsys44 <> 4 Or (dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5)) Then GoTo 35
' Without bars, Text3 and Text8 are blanked and greyed so that no result from an earlier run stays
' visible.
If icalu_ <> 2 Then
Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
Text3.Text = ""
Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
Text8.Text = ""
End If
ris_s()
' This is the only normal exit from the Do loop.
Exit Do
35:
Loop
End Sub
End Class
End Namespace
