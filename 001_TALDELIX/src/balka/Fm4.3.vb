Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace balka
Partial Friend Class Fm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This method clears the result fields, reads the spans and loads, and selects coefficient
    ''' tables by edge supports and load direction. It then interpolates by span ratio and writes
    ''' moments and edge loads into Text3. The count krt of matched triangular-load schemes drives
    ''' the warnings at the end.
    ''' </summary>
    Private Sub ras()
' c, d, e, f, g, h, i and j hold interpolated coefficients, l holds the total triangular load, and
' k holds the ratio-interval width in the uneven-grid groups.
Dim c, d, e, f, g, h, i, j, k, l As Double
' a is the ratio times ten and drives each loop, and b is the table index of the lower
' interpolation point. Because "/" in Visual Basic is floating division, a / 10 yields a Double
' such as 1.2 even though a is a Short.
Dim a, b As Short
' Both counters start at zero on every call, so the duplicate and "not provided" checks at the end
' judge only the schemes matched during this run. Within this method krr is only ever set to 0 or
' 1.
krt = 0: krr = 0
' Indices 0-5 and 7 are result fields. When a becomes 6 it is replaced by 7, so Text3(6), which
' holds Lx, is never overwritten and the loop ends after 7. Any result field that the matching
' block does not write keeps this "0".
For a = 0 To 7
    If a = 6 Then a = 7
    Text3(a).Text = "0"
Next a
' The result fields are cleared before this check, so while Timer1 runs they show zero and nothing
' is computed.
If Timer1.Enabled = True Then Exit Sub
' The entered spans are divided by 1000 before use. For example, 6000 becomes 6.
qlx = Val(Text3(6).Text) / 1000
' Text3(8) holds Ly. It is read into two variables so that qly1 can be shifted for interval
' selection while qly stays exact for interpolation and for the load and moment formulas.
qly = Val(Text3(8).Text) / 1000: qly1 = Val(Text3(8).Text) / 1000
' A blank or zero span becomes 1 so that the ratio divisions below never divide by zero.
If qlx = 0 Then qlx = 1
' Val returns 0 for text that does not begin with a number, so such entries also fall into this
' default of 1 instead of producing a division by zero.
If qly = 0 Then qly = 1
If qly1 = 0 Then qly1 = 1
' qly1 is used only to pick the ratio interval, while the interpolation itself uses the true qly.
' At exactly Lx/Ly = 1.5 the last interval test "< 1.5" would fail and nothing would match.
' Nudging qly1 up moves the ratio into [1.4, 1.5) with b = 4, and t = (1.5 - 1.4)/0.1 = 1 then
' returns table index 5 exactly. Example: Lx = 6, Ly = 4 gives 6/4.001 = 1.4996, so a = 14.
If qlx / qly = 1.5 Then qly1 = qly + 0.001
' qr is the uniform load from Text3(9) and qt the triangular load from Text3(10). Unlike the
' spans, they are used as entered. A negative qt passes the zero check but fails every block's "qt
' > 0" test, so krt stays 0 and the "not provided" message appears.
qr = Val(Text3(9).Text): qt = Val(Text3(10).Text)
' With no load of either kind and Ch2 unchecked there is nothing to compute. The warning is shown
' and the method exits before the command buttons are touched.
If qr = 0 And qt = 0 And Ch2.CheckState = 0 Then
    Label9.Text = "Нагрузка не задана !"
    ' Label9 receives the warning text and a dark red OLE colour, and the pictures and Timer2
    ' switch to the warning state. Every limit check in the blocks below repeats this same display
    ' before leaving.
    Label9.ForeColor = ColorTranslator.FromOle(&HC0)
    ' Leaving here also skips momtre, raspr, momtre1 and the button updates at the end, so none of
    ' them run when no load is given.
    Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
    Exit Sub
End If
L0:
' When Ch2 is checked, 2.75 times the value in Text1(0) of the balka form is added to the uniform
' load.
If Ch2.CheckState = CheckState.Checked Then qr = qr + 2.75 * Val(My.Forms.balka.Text1(0).Text)
' A missing load of either kind is counted as already handled, so the final "not provided" check
' fires only for a load that was given but matched no scheme.
If qr = 0 Then krr = 1
If qt = 0 Then krt = krt + 1
' The buttons stay disabled on every early exit below. They are re-enabled only after a successful
' run, based on which result fields are nonzero.
Command1.Enabled = False: Command2.Enabled = False: Command3.Enabled = False
L1:
' Each block is selected by the state of the four edge toggles (Tb1_0 to Tb1_3, Button1/2/3) and
' one load-direction button, and applies only when qt > 0. Each match raises krt, and more than
' one match produces the duplicate warning at the end. Outputs are overwritten, so the last
' matching block's values remain.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
    _Tbr1_Button4.Checked = True And qt > 0 Then
    ' An exact ratio of 1.5 passes this check and is handled by the nudge on qly1. The tables
    ' below cover only Lx/Ly from 1.0 to 1.5.
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        ' An early exit leaves the command buttons disabled and skips momtre, raspr and momtre1.
        ' Result fields not yet written by an earlier matching block keep the "0" written at the
        ' start.
        Exit Sub
    End If
    'ak4
    ak(0) = 0.0184: ak(1) = 0.0205: ak(2) = 0.0221
    ak(3) = 0.0229: ak(4) = 0.0235: ak(5) = 0.0241
    ad(0) = 0.0206: ad(1) = 0.019: ad(2) = 0.0173
    ad(3) = 0.0156: ad(4) = 0.0137: ad(5) = 0.012
    bk(0) = 0.0448: bk(1) = 0.0477: bk(2) = 0.0495
    bk(3) = 0.0504: bk(4) = 0.0508: bk(5) = 0.051
    bdn(0) = 0.0562: bdn(1) = 0.0538: bdn(2) = 0.0506
    bdn(3) = 0.047: bdn(4) = 0.0431: bdn(5) = 0.0387
    bdv(0) = 0.0332: bdv(1) = 0.0302: bdv(2) = 0.0271
    bdv(3) = 0.0237: bdv(4) = 0.0204: bdv(5) = 0.0168
    ' Starting b at -1 makes the first increment give b = 0 for a = 10, so b always equals a - 10
    ' and points at the lower table entry of the interval being tested.
    b = -1
    ' Five intervals [1.0,1.1) to [1.4,1.5) are tested. The largest upper index b + 1 is 5, which
    ' stays inside the six entries loaded above.
    For a = 10 To 14
        b = b + 1
        ' Ratios below 1.0 match no interval, so krt is not raised and the "not provided" message
        ' appears at the end. The selection test uses qly1, while the interpolation on the next
        ' lines uses qly.
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak4
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            ' Each coefficient is linear interpolation with t = (ratio - a/10)/0.1. Example: Lx =
            ' 6 and Ly = 4.8 give a ratio of 1.25, a = 12, b = 2 and t = 0.5, so c = 0.0173 +
            ' 0.5*(0.0156 - 0.0173) = 0.01645. With qt = 10, l = 144 and Text3(4) =
            ' 0.01645*144*100000 = 236880.
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            f = (((qlx / qly - (a / 10)) / 0.1) * (bdn(b + 1) - bdn(b)) + bdn(b))
            g = (((qlx / qly - (a / 10)) / 0.1) * (bdv(b + 1) - bdv(b)) + bdv(b))
            ' The total triangular load is half of qt times the slab area. Example: qt = 10, Lx =
            ' 6 and Ly = 4 give l = 120.
            l = qt * qlx * qly / 2
            ' Results are scaled by 100000 and rounded to whole numbers by the "0" format.
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            ' Every block writes the ad-based coefficient c to Text3(4) and the ak-based
            ' coefficient d to Text3(5). Keep this pairing when a block is added, because the
            ' button logic at the end groups these two fields differently.
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            ' Text3(2) and Text3(3) receive the same coefficient h in this scheme.
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            ' In this scheme f from the bdn table goes to Text3(1) and g from the bdv table goes
            ' to Text3(0).
            Text3(1).Text = VB6.Format(f * l * 100000, "0")
            Text3(0).Text = VB6.Format(g * l * 100000, "0")
            ' The edge load divides l by the sum of half-spans over 0.15, then scales by 0.35/0.15
            ' and 1000. Example: l = 120, Lx = 6 and Ly = 4 give 120/(20 + 13.333) = 3.6, then
            ' 3.6*0.35/0.15*1000 = 8400.
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.15) + (0.5 * qly / 0.15)) * 0.35 / 0.15 * 1000, "0")
            ' The intervals do not overlap, so at most one pass of this loop matches and krt rises
            ' by one per matching block.
            krt = krt + 1
        End If
    Next a
End If

' This block's condition differs from the previous one only in the direction button Tbr1_Button5.
' If both direction buttons were checked at once, both blocks would match and krt would reach 2,
' which triggers the duplicate warning.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
    _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak5
    ak(0) = 0.0184: ak(1) = 0.0205: ak(2) = 0.0221
    ak(3) = 0.0229: ak(4) = 0.0235: ak(5) = 0.0241
    ad(0) = 0.0206: ad(1) = 0.019: ad(2) = 0.0173
    ad(3) = 0.0156: ad(4) = 0.0137: ad(5) = 0.012
    bk(0) = 0.0448: bk(1) = 0.0477: bk(2) = 0.0495
    bk(3) = 0.0504: bk(4) = 0.0508: bk(5) = 0.051
    bdn(0) = 0.0562: bdn(1) = 0.0538: bdn(2) = 0.0506
    bdn(3) = 0.047: bdn(4) = 0.0431: bdn(5) = 0.0387
    bdv(0) = 0.0332: bdv(1) = 0.0302: bdv(2) = 0.0271
    bdv(3) = 0.0237: bdv(4) = 0.0204: bdv(5) = 0.0168
    b = -1
    For a = 10 To 14
        b = b + 1
        ' The interpolation is continuous across interval ends. A ratio that rounding places just
        ' below a boundary, such as 1.1 computed slightly short of 11/10, still falls in [1.0,1.1)
        ' with t near 1, giving nearly ak(1).
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak5
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            f = (((qlx / qly - (a / 10)) / 0.1) * (bdn(b + 1) - bdn(b)) + bdn(b))
            g = (((qlx / qly - (a / 10)) / 0.1) * (bdv(b + 1) - bdv(b)) + bdv(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            ' Compared with the Tbr1_Button4 block above, the coefficients f and g go to Text3(0)
            ' and Text3(1) in the opposite order. Keep this pairing when editing either block.
            Text3(1).Text = VB6.Format(g * l * 100000, "0")
            Text3(0).Text = VB6.Format(f * l * 100000, "0")
            ' This edge-load formula is the same as in the Tbr1_Button4 block, so both directions
            ' give the same Text3(7) for the same spans and load.
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.15) + (0.5 * qly / 0.15)) * 0.35 / 0.15 * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

' This block and the next use the Tbr2 direction buttons. In addition to ak and ad, they load the
' bkn, bkv and bd tables and take a single bd coefficient for both Text3(0) and Text3(1).
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
    _Tbr2_Button1.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'bk4 bd4
    ak(0) = 0.0206: ak(1) = 0.0218: ak(2) = 0.0227
    ak(3) = 0.0231: ak(4) = 0.0233: ak(5) = 0.0233
    ad(0) = 0.0184: ad(1) = 0.016: ad(2) = 0.0137
    ad(3) = 0.0112: ad(4) = 0.009: ad(5) = 0.0072
    bkn(0) = 0.0562: bkn(1) = 0.0576: bkn(2) = 0.058
    bkn(3) = 0.0577: bkn(4) = 0.0569: bkn(5) = 0.0556
    bkv(0) = 0.0332: bkv(1) = 0.0353: bkv(2) = 0.0357
    bkv(3) = 0.0376: bkv(4) = 0.038: bkv(5) = 0.0382
    bd(0) = 0.0446: bd(1) = 0.0411: bd(2) = 0.0372
    bd(3) = 0.0336: bd(4) = 0.0302: bd(5) = 0.0276
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'bk4 bd4
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            ' e comes from bd and later fills both Text3(0) and Text3(1), so these two fields are
            ' always equal in this scheme.
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            ' i interpolates bkn and j interpolates bkv over the same ratio interval. Which of
            ' Text3(2) and Text3(3) each one reaches depends on the direction button.
            i = (((qlx / qly - (a / 10)) / 0.1) * (bkn(b + 1) - bkn(b)) + bkn(b))
            j = (((qlx / qly - (a / 10)) / 0.1) * (bkv(b + 1) - bkv(b)) + bkv(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            ' Here the bkv/bkn results go to Text3(2)/Text3(3), while the Tbr2_Button2 block below
            ' writes them in the opposite order.
            Text3(2).Text = VB6.Format(j * l * 100000, "0")
            Text3(3).Text = VB6.Format(i * l * 100000, "0")
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            ' Text3(0) and Text3(1) both receive e in this scheme.
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.15) + (0.5 * qly / 0.15)) * 0.35 / 0.15 * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

' The tables below repeat the Tbr2_Button1 block exactly. Only the assignment of i and j to
' Text3(2) and Text3(3) changes.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
    _Tbr2_Button2.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'bk11 bd11
    ak(0) = 0.0206: ak(1) = 0.0218: ak(2) = 0.0227
    ak(3) = 0.0231: ak(4) = 0.0233: ak(5) = 0.0233
    ad(0) = 0.0184: ad(1) = 0.016: ad(2) = 0.0137
    ad(3) = 0.0112: ad(4) = 0.009: ad(5) = 0.0072
    bkn(0) = 0.0562: bkn(1) = 0.0576: bkn(2) = 0.058
    bkn(3) = 0.0577: bkn(4) = 0.0569: bkn(5) = 0.0556
    bkv(0) = 0.0332: bkv(1) = 0.0353: bkv(2) = 0.0357
    bkv(3) = 0.0376: bkv(4) = 0.038: bkv(5) = 0.0382
    bd(0) = 0.0446: bd(1) = 0.0411: bd(2) = 0.0372
    bd(3) = 0.0336: bd(4) = 0.0302: bd(5) = 0.0276
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'bk11 bd11
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            i = (((qlx / qly - (a / 10)) / 0.1) * (bkn(b + 1) - bkn(b)) + bkn(b))
            j = (((qlx / qly - (a / 10)) / 0.1) * (bkv(b + 1) - bkv(b)) + bkv(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(i * l * 100000, "0")
            Text3(3).Text = VB6.Format(j * l * 100000, "0")
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.15) + (0.5 * qly / 0.15)) * 0.35 / 0.15 * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

' From here on each block requires exactly one of the four edge toggles in a state other than
' Button2. This one needs Tb1_0 on Button1 together with Tbr1_Button4.
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button4.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak31
    ak(0) = 0.0216: ak(1) = 0.0229: ak(2) = 0.0236
    ak(3) = 0.0239: ak(4) = 0.0241: ak(5) = 0.0241
    ad(0) = 0.0194: ad(1) = 0.0178: ad(2) = 0.0161
    ad(3) = 0.0145: ad(4) = 0.0131: ad(5) = 0.0117
    bk(0) = 0.0502: bk(1) = 0.0515: bk(2) = 0.0521
    bk(3) = 0.0522: bk(4) = 0.0519: bk(5) = 0.0514
    bd(0) = 0.0588: bd(1) = 0.0554: bd(2) = 0.0517
    bd(3) = 0.0477: bd(4) = 0.0432: bd(5) = 0.0387
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak31
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            ' e from bd goes only to Text3(1), and h from bk goes to both Text3(2) and Text3(3).
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            ' This scheme never writes Text3(0), so that field stays "0".
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            ' This group uses a different edge-load formula, with 0.4 in place of 0.15 and no
            ' 0.35/0.15 factor. Example: l = 120, Lx = 6 and Ly = 4 give 120/(7.5 + 5)*1000 =
            ' 9600.
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.4) + (0.5 * qly / 0.4)) * 1000, "0")
            ' A match here counts toward krt in the same way as the all-Button2 schemes, so
            ' combining toggle states that satisfy two blocks produces the duplicate warning.
            krt = krt + 1
        End If
    Next a
End If

' This block mirrors the previous one, with Tb1_2 on Button1 in place of Tb1_0 and the
' Tbr1_Button5 direction.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak32
    ak(0) = 0.0216: ak(1) = 0.0229: ak(2) = 0.0236
    ak(3) = 0.0239: ak(4) = 0.0241: ak(5) = 0.0241
    ad(0) = 0.0194: ad(1) = 0.0178: ad(2) = 0.0161
    ad(3) = 0.0145: ad(4) = 0.0131: ad(5) = 0.0117
    bk(0) = 0.0502: bk(1) = 0.0515: bk(2) = 0.0521
    bk(3) = 0.0522: bk(4) = 0.0519: bk(5) = 0.0514
    bd(0) = 0.0588: bd(1) = 0.0554: bd(2) = 0.0517
    bd(3) = 0.0477: bd(4) = 0.0432: bd(5) = 0.0387
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak32
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            ' This scheme writes Text3(0) instead of Text3(1), so Text3(1) stays "0".
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            ' As in the Tb1_0_Button1 block, the 0.4 divisor is used. With l = 120, Lx = 6 and Ly
            ' = 4 the result is 9600.
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.4) + (0.5 * qly / 0.4)) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

sys9 = sys8
' This block needs Tb1_1 on Button1 with the Tbr2_Button1 direction. Its tables (ak33) differ from
' ak31 even though the table layout is the same.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr2_Button1.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak33
    ak(0) = 0.0194: ak(1) = 0.0211: ak(2) = 0.0228
    ak(3) = 0.0243: ak(4) = 0.0257: ak(5) = 0.0271
    ad(0) = 0.0216: ad(1) = 0.0198: ad(2) = 0.0178
    ad(3) = 0.0153: ad(4) = 0.0132: ad(5) = 0.012
    bk(0) = 0.0588: bk(1) = 0.0614: bk(2) = 0.0633
    bk(3) = 0.0644: bk(4) = 0.065: bk(5) = 0.0652
    bd(0) = 0.0502: bd(1) = 0.048: bd(2) = 0.0435
    bd(3) = 0.0418: bd(4) = 0.0396: bd(5) = 0.0357
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak33
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            ' Only Text3(3) receives h in this scheme, so Text3(2) keeps its "0". Command2 still
            ' turns on if Text3(3) or Text3(5) is nonzero.
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.4) + (0.5 * qly / 0.4)) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

' This block mirrors the previous one, with Tb1_3 on Button1 and Tbr2_Button2, and reuses the ak33
' values.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr2_Button2.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak34
    ak(0) = 0.0194: ak(1) = 0.0211: ak(2) = 0.0228
    ak(3) = 0.0243: ak(4) = 0.0257: ak(5) = 0.0271
    ad(0) = 0.0216: ad(1) = 0.0198: ad(2) = 0.0178
    ad(3) = 0.0153: ad(4) = 0.0132: ad(5) = 0.012
    bk(0) = 0.0588: bk(1) = 0.0614: bk(2) = 0.0633
    bk(3) = 0.0644: bk(4) = 0.065: bk(5) = 0.0652
    bd(0) = 0.0502: bd(1) = 0.048: bd(2) = 0.0435
    bd(3) = 0.0418: bd(4) = 0.0396: bd(5) = 0.0357
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak34
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            ' This scheme writes h to Text3(2) instead of Text3(3), so Text3(3) stays "0".
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / ((0.5 * qlx / 0.4) + (0.5 * qly / 0.4)) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

' This is the first block that uses a Button3 state, with Tb1_0 on Button3 and the Tbr1_Button5
' direction. Its coefficients are several times larger than in the blocks above.
If __Tb1_0_Button3.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak14 14*
    ak(0) = 0.0718: ak(1) = 0.0672: ak(2) = 0.0634
    ak(3) = 0.0598: ak(4) = 0.0565: ak(5) = 0.053
    ad(0) = 0.0042: ad(1) = 0.0037: ad(2) = 0.0031
    ad(3) = 0.0025: ad(4) = 0.0019: ad(5) = 0.0012
    bk(0) = 0.1412: bk(1) = 0.1308: bk(2) = 0.1222
    bk(3) = 0.1143: bk(4) = 0.1069: bk(5) = 0.1003
    bd(0) = 0.0422: bd(1) = 0.035: bd(2) = 0.029
    bd(3) = 0.024: bd(4) = 0.02: bd(5) = 0.0168
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak14 14*
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            ' e goes only to Text3(1), so Text3(0) stays "0", while h fills both Text3(2) and
            ' Text3(3).
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            ' The edge load here is l spread over Lx + Ly. Example: 120/10*1000 = 12000.
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

If (qlx > 3000 Or qly > 3000) And (dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo L1

' This block pairs Tb1_2 on Button3 with Tbr1_Button4 and reloads the same tables as the
' Tb1_0_Button3 block.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button4.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak15 15*
    ak(0) = 0.0718: ak(1) = 0.0672: ak(2) = 0.0634
    ak(3) = 0.0598: ak(4) = 0.0565: ak(5) = 0.053
    ad(0) = 0.0042: ad(1) = 0.0037: ad(2) = 0.0031
    ad(3) = 0.0025: ad(4) = 0.0019: ad(5) = 0.0012
    bk(0) = 0.1412: bk(1) = 0.1308: bk(2) = 0.1222
    bk(3) = 0.1143: bk(4) = 0.1069: bk(5) = 0.1003
    bd(0) = 0.0422: bd(1) = 0.035: bd(2) = 0.029
    bd(3) = 0.024: bd(4) = 0.02: bd(5) = 0.0168
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak15 15*
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            ' Here e goes to Text3(0) rather than Text3(1), so Text3(1) keeps its "0".
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

If (qlx > 3000 Or qly > 3000) And (dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999)) Then GoTo L0
' This block pairs Tb1_1 on Button3 with the Tbr2_Button2 direction and writes a single bk field
' plus both bd fields.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr2_Button2.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak161 161*
    ak(0) = 0.0042: ak(1) = 0.0047: ak(2) = 0.0053
    ak(3) = 0.0057: ak(4) = 0.006: ak(5) = 0.0063
    ad(0) = 0.0718: ad(1) = 0.0758: ad(2) = 0.079
    ad(3) = 0.081: ad(4) = 0.0826: ad(5) = 0.0828
    bk(0) = 0.0422: bk(1) = 0.0509: bk(2) = 0.06
    bk(3) = 0.0692: bk(4) = 0.0785: bk(5) = 0.0876
    bd(0) = 0.1412: bd(1) = 0.151: bd(2) = 0.16
    bd(3) = 0.1675: bd(4) = 0.174: bd(5) = 0.179
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak161 161*
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            ' Only Text3(3) receives h, while e fills both Text3(1) and Text3(0).
            Text3(3).Text = VB6.Format(h * l * 100000, "0")
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
If dsys5 <> 5 Then GoTo L1
' This block mirrors the previous one for Tb1_3 on Button3 with Tbr2_Button1, using the same
' tables.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button3.Checked = True And _Tbr2_Button1.Checked = True And qt > 0 Then
    If qlx / qly > 1.5 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak162 162*
    ak(0) = 0.0042: ak(1) = 0.0047: ak(2) = 0.0053
    ak(3) = 0.0057: ak(4) = 0.006: ak(5) = 0.0063
    ad(0) = 0.0718: ad(1) = 0.0758: ad(2) = 0.079
    ad(3) = 0.081: ad(4) = 0.0826: ad(5) = 0.0828
    bk(0) = 0.0422: bk(1) = 0.0509: bk(2) = 0.06
    bk(3) = 0.0692: bk(4) = 0.0785: bk(5) = 0.0876
    bd(0) = 0.1412: bd(1) = 0.151: bd(2) = 0.16
    bd(3) = 0.1675: bd(4) = 0.174: bd(5) = 0.179
    b = -1
    For a = 10 To 14
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + 1) / 10 Then
            'ak162 162*
            d = (((qlx / qly - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qlx / qly - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * l * 100000, "0")
            Text3(5).Text = VB6.Format(d * l * 100000, "0")
            ' This scheme writes h to Text3(2), so Text3(3) stays "0".
            Text3(2).Text = VB6.Format(h * l * 100000, "0")
            Text3(1).Text = VB6.Format(e * l * 100000, "0")
            Text3(0).Text = VB6.Format(e * l * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
If syscheck = "" Then GoTo L0
' This block opens the Ly/Lx group. Its tables give only the two span moments, so besides Text3(7)
' it writes just Text3(4) and Text3(5).
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr2_Button1.Checked = True And qt > 0 Then
    ' This group reads its tables by Ly/Lx, so the limit is a lower bound on Ly/Lx instead of an
    ' upper bound on Lx/Ly.
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak21
    ak(0) = 0.0045: ak(1) = 0.0071: ak(2) = 0.0094
    ' The eight-point tables span Ly/Lx = 0.3 to 1.0. Indices 6 and 7 exist only in these groups,
    ' and the Lx/Ly blocks never read them.
    ak(3) = 0.0111: ak(4) = 0.0123: ak(5) = 0.0131
    ak(6) = 0.0134: ak(7) = 0.0133
    ad(0) = 0.0086: ad(1) = 0.0138: ad(2) = 0.019
    ad(3) = 0.0234: ad(4) = 0.0271: ad(5) = 0.0297
    ad(6) = 0.0313: ad(7) = 0.0327
    b = -1
    ' At exactly Ly/Lx = 1.0 the selection ratio is pushed just below 1.0, so it lands in [0.9,
    ' 1.0) with b = 6, and t = 1 gives index 7. Ratios above 1.0 match no interval.
    If qly / qlx = 1 Then qly1 = qly - 0.001
    ' The tables hold eight points for Ly/Lx = 0.3 to 1.0 in steps of 0.1, and b = a - 3 indexes
    ' the lower point. In this group the ratio is Ly/Lx, not Lx/Ly.
    For a = 3 To 9
        ' b starts at -1 and the loop starts at 3, so b = a - 3. The largest upper index b + 1 is
        ' 7 at a = 9.
        b = b + 1
        ' Example: Lx = 6, Ly = 3.9 and qt = 10 give Ly/Lx = 0.65, a = 6, b = 3 and t = 0.5, so d
        ' = 0.0111 + 0.5*(0.0123 - 0.0111) = 0.0117 and Text3(5) = 0.0117*10*36*100000 = 42120.
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            ' In this group l is used only for the edge load. With the example spans, l =
            ' 10*6*3.9/2 = 117 and Text3(7) = 117/9.9*1000 ≈ 11818.
            l = qt * qlx * qly / 2
            ' In this group the moments scale with qt*Lx^2 rather than with the total load l.
            ' Example: c = 0.02, qt = 10 and Lx = 6 give 0.02*10*36*100000 = 720000.
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            ' Because these moments scale with qt*Lx^2, they do not depend on Ly except through
            ' the interpolated coefficient.
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
If dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo L1

' This block uses the same tables as the previous one, with Tb1_3 on Button3, the other three
' toggles on Button1 and Tbr2_Button2.
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button3.Checked = True And _Tbr2_Button2.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak22
    ak(0) = 0.0045: ak(1) = 0.0071: ak(2) = 0.0094
    ak(3) = 0.0111: ak(4) = 0.0123: ak(5) = 0.0131
    ak(6) = 0.0134: ak(7) = 0.0133
    ad(0) = 0.0086: ad(1) = 0.0138: ad(2) = 0.019
    ad(3) = 0.0234: ad(4) = 0.0271: ad(5) = 0.0297
    ad(6) = 0.0313: ad(7) = 0.0327
    b = -1
    ' qly1 is not local, so this adjustment stays in effect for every later block in this call. A
    ' later Lx/Ly test at ratio 1.0 then sees slightly above 1.0, which still falls in its first
    ' interval.
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
If dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5 Then GoTo L0
' This block opens the Lx/Ly group with an uneven grid, with Tb1_0 on Button3, the other toggles
' on Button1 and Tbr1_Button4.
If __Tb1_0_Button3.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr1_Button4.Checked = True And qt > 0 Then
    ' This group accepts Lx/Ly up to 2.0, and its four-point tables end at 2.0.
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak25
    ak(0) = 0.0327: ak(1) = 0.0351: ak(2) = 0.0424
    ' The four-point tables map indices 0 to 3 to Lx/Ly = 1.0, 1.2, 1.5 and 2.0, so ak(3) is the
    ' value at 2.0.
    ak(3) = 0.051
    ad(0) = 0.0133: ad(1) = 0.0126: ad(2) = 0.0106
    ad(3) = 0.007
    b = -1
    ' At exactly Lx/Ly = 2 the last interval test "< 2.0" would fail. Raising qly1 keeps the match
    ' in [1.5, 2.0), and t = 1 then yields table index 3.
    If qlx / qly = 2 Then qly1 = qly + 0.001
    ' The grid is uneven here, with table points at ratios 1.0, 1.2, 1.5 and 2.0. Setting a from
    ' 14 to 15 inside the loop gives the intervals [1.0,1.2), [1.2,1.5) and [1.5,2.0). The next
    ' step reaches 17 and ends the loop, so there are only three passes and b goes from 0 to 2.
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        ' In a single-line If the statements after Then that are joined by ":" all belong to the
        ' condition, so k = 0.5 is set only on the pass where a was 14. The first two passes set k
        ' before it is read.
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        ' The upper bounds work out to 1.2, 1.5 and 2.0. At Lx/Ly = 1.5 the earlier nudge of qly1
        ' gives about 1.4996, so the match is in [1.2,1.5) with b = 1 and t = 0.3/0.3 = 1, which
        ' yields table index 2, the value for 1.5.
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            ' The interval width k replaces 0.1. Example: Lx/Ly = 1.8 gives a = 15, b = 2 and t =
            ' (1.8 - 1.5)/0.5 = 0.6, so d = 0.0424 + 0.6*(0.051 - 0.0424) = 0.04756.
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            l = qt * qlx * qly / 2
            ' In the Lx/Ly groups with the uneven grid, the moments scale with qt*Ly^2. The edge
            ' moments further down use qt*Lx^2.
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            ' Ratios below 1.0 match none of the three intervals, so these fields keep "0" and krt
            ' is not raised.
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
If dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo L1

' This block mirrors the previous one for Tb1_2 on Button3 and Tbr1_Button5, using the same ak and
' ad values.
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak26
    ak(0) = 0.0327: ak(1) = 0.0351: ak(2) = 0.0424
    ak(3) = 0.051
    ad(0) = 0.0133: ad(1) = 0.0126: ad(2) = 0.0106
    ad(3) = 0.007
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
If dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5 Then GoTo L0

' This Ly/Lx block adds a bk table, so besides the span moments it writes one of
' Text3(2)/Text3(3).
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr2_Button1.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak355
    ak(0) = 0.0: ak(1) = 0.0: ak(2) = 0.0018
    ' The first two ak points are zero. Example: Ly/Lx = 0.35 gives a = 3, b = 0 and d = 0 +
    ' 0.5*(0 - 0) = 0, so Text3(5) shows "0", while h = 0.1504 + 0.5*(0.1342 - 0.1504) = 0.1423
    ' keeps Text3(3) nonzero.
    ak(3) = 0.0038: ak(4) = 0.0058: ak(5) = 0.0078
    ak(6) = 0.0094: ak(7) = 0.0108
    ad(0) = 0.0015: ad(1) = 0.0041: ad(2) = 0.0077
    ad(3) = 0.0122: ad(4) = 0.0162: ad(5) = 0.02
    ad(6) = 0.0229: ad(7) = 0.0251
    bk(0) = 0.1504: bk(1) = 0.1342: bk(2) = 0.1158
    bk(3) = 0.1003: bk(4) = 0.0864: bk(5) = 0.0746
    bk(6) = 0.0655: bk(7) = 0.0574
    b = -1
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qly / qlx - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            ' The bk coefficient scales with Ly^2, while the span moments above scale with Lx^2.
            Text3(3).Text = VB6.Format(h * qt * qly ^ 2 * 100000, "0")
            ' The edge load uses l/(Lx + Ly) here, the same as the other Ly/Lx and uneven-grid
            ' blocks.
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This block mirrors the previous one for Tb1_3 on Button3 and Tbr2_Button2, using the same
' tables.
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button3.Checked = True And _Tbr2_Button2.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak36
    ak(0) = 0.0: ak(1) = 0.0: ak(2) = 0.0018
    ak(3) = 0.0038: ak(4) = 0.0058: ak(5) = 0.0078
    ak(6) = 0.0094: ak(7) = 0.0108
    ad(0) = 0.0015: ad(1) = 0.0041: ad(2) = 0.0077
    ad(3) = 0.0122: ad(4) = 0.0162: ad(5) = 0.02
    ad(6) = 0.0229: ad(7) = 0.0251
    bk(0) = 0.1504: bk(1) = 0.1342: bk(2) = 0.1158
    bk(3) = 0.1003: bk(4) = 0.0864: bk(5) = 0.0746
    bk(6) = 0.0655: bk(7) = 0.0574
    b = -1
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qly / qlx - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            ' h goes to Text3(2) here, so Text3(3) keeps its "0".
            Text3(2).Text = VB6.Format(h * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This uneven-grid block loads ak, ad and bd and writes one edge field from bd in addition to the
' span moments.
If __Tb1_0_Button3.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr1_Button4.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    ' Four points per table on the grid 1.0, 1.2, 1.5 and 2.0. Only indices 0 to 3 are loaded,
    ' which matches the largest upper index b + 1 = 3.
    ak(0) = 0.0251: ak(1) = 0.0288: ak(2) = 0.0336
    ak(3) = 0.0449
    ad(0) = 0.0108: ad(1) = 0.0117: ad(2) = 0.012
    ad(3) = 0.0092
    bd(0) = 0.0574: bd(1) = 0.0451: bd(2) = 0.033
    bd(3) = 0.0212
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            ' Example: Lx = 6, Ly = 4 and qt = 10 give Lx/Ly = 1.5, so the nudge makes a = 12, k =
            ' 0.3, b = 1 and t = 1, so e = bd(2) = 0.033 and Text3(1) = 0.033*10*36*100000 =
            ' 118800.
            e = (((qlx / qly - (a / 10)) / k) * (bd(b + 1) - bd(b)) + bd(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            ' The edge moment uses qt*Lx^2, while the span moments use qt*Ly^2.
            Text3(1).Text = VB6.Format(e * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This block mirrors the previous one for Tb1_2 on Button3 and Tbr1_Button5.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    ak(0) = 0.0251: ak(1) = 0.0288: ak(2) = 0.0336
    ak(3) = 0.0449
    ad(0) = 0.0108: ad(1) = 0.0117: ad(2) = 0.012
    ad(3) = 0.0092
    bd(0) = 0.0574: bd(1) = 0.0451: bd(2) = 0.033
    bd(3) = 0.0212
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qlx / qly - (a / 10)) / k) * (bd(b + 1) - bd(b)) + bd(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            ' This scheme writes e to Text3(0), so Text3(1) stays "0".
            Text3(0).Text = VB6.Format(e * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This Ly/Lx block writes both bd-based edge fields in addition to the span moments.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True And _Tbr2_Button1.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak3771
    ak(0) = 0.0044: ak(1) = 0.0067: ak(2) = 0.0077
    ak(3) = 0.0079: ak(4) = 0.0078: ak(5) = 0.0076
    ak(6) = 0.007: ak(7) = 0.0063
    ad(0) = 0.0073: ad(1) = 0.0099: ad(2) = 0.0115
    ad(3) = 0.0119: ad(4) = 0.0118: ad(5) = 0.0131
    ad(6) = 0.0145: ad(7) = 0.0158
    bd(0) = 0.0212: bd(1) = 0.0227: bd(2) = 0.0228
    bd(3) = 0.0262: bd(4) = 0.0294: bd(5) = 0.0322
    bd(6) = 0.0344: bd(7) = 0.0365
    b = -1
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qly / qlx - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            ' In this scheme the edge moments scale with qt*Ly^2 while the span moments use
            ' qt*Lx^2. Text3(1) and Text3(0) are equal.
            Text3(1).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(0).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If

' This block mirrors the previous one for Tb1_3 on Button3 and Tbr2_Button2, using the same
' tables.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button3.Checked = True And _Tbr2_Button2.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak3772
    ak(0) = 0.0044: ak(1) = 0.0067: ak(2) = 0.0077
    ak(3) = 0.0079: ak(4) = 0.0078: ak(5) = 0.0076
    ak(6) = 0.007: ak(7) = 0.0063
    ad(0) = 0.0073: ad(1) = 0.0099: ad(2) = 0.0115
    ad(3) = 0.0119: ad(4) = 0.0118: ad(5) = 0.0131
    ad(6) = 0.0145: ad(7) = 0.0158
    bd(0) = 0.0212: bd(1) = 0.0227: bd(2) = 0.0228
    bd(3) = 0.0262: bd(4) = 0.0294: bd(5) = 0.0322
    bd(6) = 0.0344: bd(7) = 0.0365
    b = -1
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qly / qlx - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            Text3(1).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(0).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This uneven-grid block writes bk-based values to both Text3(2) and Text3(3).
If __Tb1_0_Button3.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button4.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak74
    ak(0) = 0.0158: ak(1) = 0.018: ak(2) = 0.0198
    ak(3) = 0.0208
    ad(0) = 0.0063: ad(1) = 0.005: ad(2) = 0.0031
    ad(3) = 0.0009
    ' bk grows with Lx/Ly, from 0.0365 at 1.0 to 0.0425 at 2.0, while ad falls to 0.0009 at 2.0.
    bk(0) = 0.0365: bk(1) = 0.0393: bk(2) = 0.0414
    bk(3) = 0.0425
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qlx / qly - (a / 10)) / k) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            ' The bk results scale with qt*Lx^2, while the span moments above use qt*Ly^2.
            Text3(2).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            Text3(3).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This block mirrors the previous one for Tb1_2 on Button3 with Tb1_0 on Button1 and Tbr1_Button5.
If __Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak75
    ak(0) = 0.0158: ak(1) = 0.018: ak(2) = 0.0198
    ak(3) = 0.0208
    ad(0) = 0.0063: ad(1) = 0.005: ad(2) = 0.0031
    ad(3) = 0.0009
    bk(0) = 0.0365: bk(1) = 0.0393: bk(2) = 0.0414
    bk(3) = 0.0425
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qlx / qly - (a / 10)) / k) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            Text3(2).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            Text3(3).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This Ly/Lx block loads four eight-point tables and fills one bk field plus both bd fields.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr2_Button1.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    ' ak(0) is 0, so for Ly/Lx near 0.3, Text3(5) is at or near "0".
    ak(0) = 0: ak(1) = 0.0001: ak(2) = 0.0015
    ak(3) = 0.0033: ak(4) = 0.0049: ak(5) = 0.0064
    ak(6) = 0.0073: ak(7) = 0.0073
    ad(0) = 0.0024: ad(1) = 0.0048: ad(2) = 0.0068
    ad(3) = 0.0083: ad(4) = 0.0092: ad(5) = 0.0099
    ad(6) = 0.0108: ad(7) = 0.0118
    bd(0) = 0.0083: bd(1) = 0.0131: bd(2) = 0.0158
    bd(3) = 0.0166: bd(4) = 0.0202: bd(5) = 0.0241
    bd(6) = 0.0272: bd(7) = 0.0301
    bk(0) = 0.1369: bk(1) = 0.1147: bk(2) = 0.0996
    bk(3) = 0.0728: bk(4) = 0.0565: bk(5) = 0.0453
    bk(6) = 0.039: bk(7) = 0.0345
    b = -1
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qly / qlx - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qly / qlx - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            ' All three edge fields scale with qt*Ly^2 in this scheme, and Text3(3) takes the bk
            ' value.
            Text3(3).Text = VB6.Format(h * qt * qly ^ 2 * 100000, "0")
            Text3(1).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(0).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This block mirrors the previous one for Tb1_3 on Button3 and Tbr2_Button2, using the same
' tables.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button3.Checked = True And _Tbr2_Button2.Checked = True And qt > 0 Then
    If qly / qlx < 0.3 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    ak(0) = 0: ak(1) = 0.0001: ak(2) = 0.0015
    ak(3) = 0.0033: ak(4) = 0.0049: ak(5) = 0.0064
    ak(6) = 0.0073: ak(7) = 0.0073
    ad(0) = 0.0024: ad(1) = 0.0048: ad(2) = 0.0068
    ad(3) = 0.0083: ad(4) = 0.0092: ad(5) = 0.0099
    ad(6) = 0.0108: ad(7) = 0.0118
    bd(0) = 0.0083: bd(1) = 0.0131: bd(2) = 0.0158
    bd(3) = 0.0166: bd(4) = 0.0202: bd(5) = 0.0241
    bd(6) = 0.0272: bd(7) = 0.0301
    bk(0) = 0.1369: bk(1) = 0.1147: bk(2) = 0.0996
    bk(3) = 0.0728: bk(4) = 0.0565: bk(5) = 0.0453
    bk(6) = 0.039: bk(7) = 0.0345
    b = -1
    If qly / qlx = 1 Then qly1 = qly - 0.001
    For a = 3 To 9
        b = b + 1
        If qly1 / qlx >= a / 10 And qly1 / qlx < (a + 1) / 10 Then
            d = (((qly / qlx - (a / 10)) / 0.1) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qly / qlx - (a / 10)) / 0.1) * (ad(b + 1) - ad(b)) + ad(b))
            e = (((qly / qlx - (a / 10)) / 0.1) * (bd(b + 1) - bd(b)) + bd(b))
            h = (((qly / qlx - (a / 10)) / 0.1) * (bk(b + 1) - bk(b)) + bk(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qlx ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0")
            ' h goes to Text3(2) here, so Text3(3) keeps its "0".
            Text3(2).Text = VB6.Format(h * qt * qly ^ 2 * 100000, "0")
            Text3(1).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(0).Text = VB6.Format(e * qt * qly ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This uneven-grid block uses four tables and writes both bk fields plus one bd field.
If __Tb1_0_Button3.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button4.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak111211
    ak(0) = 0.0118: ak(1) = 0.0138: ak(2) = 0.0162
    ak(3) = 0.0188
    ad(0) = 0.0073: ad(1) = 0.0066: ad(2) = 0.0044
    ad(3) = 0.002
    bk(0) = 0.0301: bk(1) = 0.0347: bk(2) = 0.0382
    bk(3) = 0.0412
    bd(0) = 0.0345: bd(1) = 0.026: bd(2) = 0.0182
    bd(3) = 0.0112
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qlx / qly - (a / 10)) / k) * (bk(b + 1) - bk(b)) + bk(b))
            e = (((qlx / qly - (a / 10)) / k) * (bd(b + 1) - bd(b)) + bd(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            Text3(2).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            Text3(3).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            ' e scales with qt*Lx^2 and goes only to Text3(1).
            Text3(1).Text = VB6.Format(e * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' This block mirrors the previous one for Tb1_2 on Button3 and Tbr1_Button5.
If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button2.Checked = True And _Tbr1_Button5.Checked = True And qt > 0 Then
    If qlx / qly > 2 Then
        Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !"
        Label9.ForeColor = ColorTranslator.FromOle(&HC0)
        Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
        Exit Sub
    End If
    'ak151512
    ak(0) = 0.0118: ak(1) = 0.0138: ak(2) = 0.0162
    ak(3) = 0.0188
    ad(0) = 0.0073: ad(1) = 0.0066: ad(2) = 0.0044
    ad(3) = 0.002
    bk(0) = 0.0301: bk(1) = 0.0347: bk(2) = 0.0382
    bk(3) = 0.0412
    bd(0) = 0.0345: bd(1) = 0.026: bd(2) = 0.0182
    bd(3) = 0.0112
    b = -1
    If qlx / qly = 2 Then qly1 = qly + 0.001
    For a = 10 To 15 Step 2
        If a = 10 Then k = 0.2
        If a = 12 Then k = 0.3
        If a = 14 Then a = 15: k = 0.5
        b = b + 1
        If qlx / qly1 >= a / 10 And qlx / qly1 < (a + k * 10) / 10 Then
            d = (((qlx / qly - (a / 10)) / k) * (ak(b + 1) - ak(b)) + ak(b))
            c = (((qlx / qly - (a / 10)) / k) * (ad(b + 1) - ad(b)) + ad(b))
            h = (((qlx / qly - (a / 10)) / k) * (bk(b + 1) - bk(b)) + bk(b))
            e = (((qlx / qly - (a / 10)) / k) * (bd(b + 1) - bd(b)) + bd(b))
            l = qt * qlx * qly / 2
            Text3(4).Text = VB6.Format(c * qt * qly ^ 2 * 100000, "0")
            Text3(5).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
            Text3(2).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            Text3(3).Text = VB6.Format(h * qt * qlx ^ 2 * 100000, "0")
            ' This scheme writes e to Text3(0), so Text3(1) stays "0".
            Text3(0).Text = VB6.Format(e * qt * qlx ^ 2 * 100000, "0")
            Text3(7).Text = VB6.Format(l / (qlx + qly) * 1000, "0")
            krt = krt + 1
        End If
    Next a
End If
' momtre is called after every triangular-load block has had its chance to write Text3 and before
' raspr and the button updates. It is reached only when no limit check has exited.
momtre()
' ifix is cleared first so that only a value set during raspr stops the method on the next lines.
ifix = 0
' When a triangular load was given but matched no scheme, the uniform-load calculation and the
' button updates are skipped. The fields then keep the zeros written at the start.
If Not (qt <> 0 And krt = 0) Then
    ' raspr runs only for a nonzero uniform load and only after the triangular-load fields are
    ' already written.
    If qr <> 0 Then raspr()
    If ifix = 1 Then Exit Sub
    ' Command1 depends on fields 4, 0 and 1, Command2 on fields 2, 3 and 5, and Command3 on field
    ' 7 alone. A button is enabled when any of its fields is nonzero.
    If Val(Text3(4).Text) = 0 And Val(Text3(0).Text) = 0 And Val(Text3(1).Text) = 0 Then
        ' Command1 is set from the fields written by the blocks above and by raspr, so a scheme
        ' that leaves fields 4, 0 and 1 at "0" keeps this button off.
        Command1.Enabled = False
    Else
        Command1.Enabled = True
    End If
    If Val(Text3(2).Text) = 0 And Val(Text3(3).Text) = 0 And Val(Text3(5).Text) = 0 Then
        Command2.Enabled = False
    Else
        Command2.Enabled = True
    End If
    ' Text3(7) is written by every matching block, so Command3 turns on whenever a triangular
    ' scheme matched with a nonzero load.
    If Val(Text3(7).Text) = 0 Then
        Command3.Enabled = False
    Else
        Command3.Enabled = True
    End If
End If
' momtre1 is called on both paths of the check above, including when the uniform-load step and the
' button updates were skipped.
momtre1()
' A count above 1 means several schemes matched the same input. Only the last one's values remain
' in the fields.
If krr > 1 Then
    ' A count above 1 cannot come from this method alone, since here krr is only set to 0 or 1.
    ' Both duplicate messages can appear in one run.
    MsgBox("Внимание ! Схемы на равнораспределенную нагрузку продублированы !", vbCritical, "Ошибка")
End If
If krt > 1 Then
    MsgBox("Внимание ! Схемы на треугольную нагрузку продублированы !", vbCritical, "Ошибка")
End If
' A count of zero means a given load had no matching scheme. An absent load was already counted as
' handled above, so it does not trigger this message.
If krt = 0 Or krr = 0 Then
    ' A nonzero uniform load reaches this message unless krr has become nonzero by this point. A
    ' triangular load that matched no block leaves krt at 0.
    Label9.Text = "Данная схема при заданном загружении расчетом не предусмотрена !"
    Label9.ForeColor = ColorTranslator.FromOle(&HC0)
    ' &HC0 is an OLE colour, which is BGR-ordered, so this is a dark red. The success branch uses
    ' &H800000, which is a dark blue.
    Image2.Visible = True: Image1.Visible = False: Timer2.Enabled = True
Else
    ' On success Timer2 stops and the dark-blue note replaces any red warning left from an earlier
    ' run, and Image1 replaces Image2.
    Timer2.Enabled = False
    Label9.ForeColor = ColorTranslator.FromOle(&H800000)
    Label9.Text = "Моменты взяты из таблиц книги Улицкого И.И. 'Железобетонные конструкции'"
    Image2.Visible = False: Image1.Visible = True
End If
    End Sub
End Class
End Namespace
