' Computes moment values for a rectangular panel under a triangular load and, through raspr, under
' the uniform load qr, then shows them in the Text3 boxes and the status label. ras reads both
' spans and both load intensities from Text3 and checks them. It then runs a chain of independent
' If blocks, each keyed to one combination of checked __Tb1_0 to __Tb1_3 buttons plus one Tbr1 or
' Tbr2 button. Each block loads the shared coefficient arrays ak, ad, bk and their siblings and
' interpolates them linearly by the span ratio. Every matching block increments krt and raspr runs
' only for a nonzero qr, so krt and krr together decide whether the result is reported as
' computed, unsupported or duplicated. momtre runs after all the triangular blocks and momtre1 at
' the end, on both the normal path and the unsupported path.
Imports System.Math
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace TALDELIX
Partial Friend Class Fm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one full calculation from the current form state and writes every result as a rounded
    ''' integer string. The shared arrays are sized elsewhere and must accept index 7 for ak, ad, bk
    ''' and bd, and index 5 for bdn, bdv, bkn and bkv, because the blocks below write those indices.
    ''' </summary>
    Private Sub ras()
        ' These locals hold the interpolated coefficients of whichever block matched last. They
        ' are never reset between blocks and are written only inside a matching bin, so each block
        ' must read only the coefficients it has just computed.
        Dim kn As Double, k0 As Double, kv As Double, dn As Double, dv As Double, d As Double, kn1 As Double, kv1 As Double
        Dim i1 As Short
        ' krt counts triangular-load schemes that produced a result and krr plays the same role
        ' for the uniform load; both start at zero on every call.
        krt = 0 : krr = 0
        ' Resets the result boxes 0 to 5 and 7 to "0" so that boxes a matching block does not
        ' write stay zero. Box 6 holds the Lx input read below, and boxes 8 to 10 lie outside the
        ' loop range.
        For i1 = 0 To 7
            ' Rewriting the loop variable from 6 to 7 skips box 6, so the Lx input is not wiped
            ' before it is read.
            If i1 = 6 Then i1 = 7
            Text3(i1).Text = "0"
        Next i1
        ' When Timer1 is running the call stops right after clearing, which leaves all results at
        ' "0" and the command buttons in their previous state.
        If Timer1.Enabled = True Then Exit Sub
        ' Val reads only the leading number and accepts only a period as the decimal point, so
        ' non-numeric text gives 0. Dividing by 1000 means a typed 6000 becomes 6 here, and every
        ' later ratio and scale uses these reduced values.
        qlx = Val(Text3(6).Text) / 1000
        qly = Val(Text3(8).Text) / 1000
        ' qly1 is a separate copy of qly that is used only in the bin tests. It can be nudged just
        ' past a table edge while the interpolation itself keeps the exact qly.
        qly1 = Val(Text3(8).Text) / 1000
        ' A blank or zero span is replaced by 1, which behaves like a typed 1000 and keeps every
        ' ratio below free of division by zero.
        If qlx = 0 Then qlx = 1
        If qly = 0 Then qly = 1
        If qly1 = 0 Then qly1 = 1
        ' The 1.0 to 1.5 tables use half-open bins whose top edge of 1.5 is excluded, so an exact
        ' 1.5 would match no bin. For example, Lx 6000 and Ly 4000 give 1.5; with qly1 = 4.001 the
        ' bin test sees about 1.4996 and picks the 1.4 bin. The interpolation still uses 6/4 =
        ' 1.5, giving t ≈ (1.5 − 1.4)/0.1 ≈ 1, which lands on the last table entry.
        If (qlx / qly = 1.5) Then qly1 = qly + 0.001 ' При A=1.5 не определяются коэффициенты !
        ' qr and qt are taken as typed, without the 1000 scaling applied to the spans.
        qr = Val(Text3(9).Text) : qt = Val(Text3(10).Text)
        ' When no load is typed and Ch2 does not add one, there is nothing to compute. The red
        ' message reads "Load not specified!" and the command buttons are left as they were,
        ' because they are disabled only further down.
        If qr = 0 And qt = 0 And Ch2.CheckState = CheckState.Unchecked Then
            ' FromOle(&HC0) yields dark red because OLE colours keep red in the low byte. Showing
            ' Image2, hiding Image1 and starting Timer2 is the error pattern repeated on every
            ' refusal below; the success branch at the end reverses it.
            Label9.Text = "Нагрузка не задана !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
        End If
L0:
        ' k holds the resultant of the triangular load for the matching block and starts at zero,
        ' so Text3(7) divides a zero value when no block matches.
        Dim k As Double = 0
        ' With Ch2 checked, qr gains 2.75 times the number in balka's Text1(0). This is why the
        ' empty-load test above also looks at Ch2: qr can be nonzero even when Text3(9) is blank.
        If Ch2.CheckState = CheckState.Checked Then qr = qr + 2.75 * Val(balka.Text1(0).Text)
        ' With no uniform load, krr is set to 1 so that this load type counts as satisfied.
        ' Otherwise the krr = 0 test at the end would report the scheme as unsupported.
        If qr = 0 Then krr = 1
        ' Likewise, with no triangular load krt becomes 1. Every triangular block requires qt > 0,
        ' so none of them can raise krt further in that case.
        If qt = 0 Then krt = krt + 1
        ' The three command buttons are re-enabled only by the result checks near the end. Every
        ' Exit Sub and the GoTo 2 path between here and there therefore leave them disabled.
        Command1.Enabled = False : Command2.Enabled = False : Command3.Enabled = False
L1:
        '1
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
            _Tbr1_Button4.Checked = True And qt > 0) Then
            ' Block 1 runs when all four __Tb1 groups have Button2 checked, _Tbr1_Button4 is
            ' checked and qt > 0. Its tables span Lx/Ly from 1.0 to 1.5, so a larger ratio is
            ' refused with a message saying Lx/Ly must be at most 1.5 for this scheme under
            ' triangular load. The call then ends with the results zeroed and the buttons
            ' disabled.
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' Each table holds six values; index i belongs to the ratio 1.0 + 0.1·i. The arrays
            ' are shared fields that any matching block overwrites, so a block must load every
            ' table it reads before it interpolates.
            ak(0) = 0.0184 : ak(1) = 0.0205 : ak(2) = 0.0221 : ak(3) = 0.0229 : ak(4) = 0.0235 : ak(5) = 0.0241
            ad(0) = 0.0206 : ad(1) = 0.019 : ad(2) = 0.0173 : ad(3) = 0.0156 : ad(4) = 0.0137 : ad(5) = 0.012
            bk(0) = 0.0448 : bk(1) = 0.0477 : bk(2) = 0.0495 : bk(3) = 0.0504 : bk(4) = 0.0508 : bk(5) = 0.051 'Mx1
            bdn(0) = 0.0562 : bdn(1) = 0.0538 : bdn(2) = 0.0506 : bdn(3) = 0.047 : bdn(4) = 0.0431 : bdn(5) = 0.0387 'My1.0
            bdv(0) = 0.0332 : bdv(1) = 0.0302 : bdv(2) = 0.0271 : bdv(3) = 0.0237 : bdv(4) = 0.0204 : bdv(5) = 0.0168 'My1.1
            ' i starts at −1 and is incremented at the top of each pass, which keeps i = i1 − 10.
            ' The bin from i1/10 to (i1 + 1)/10 therefore interpolates between entries i and i +
            ' 1.
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                ' The bin test uses qly1 and half-open intervals, so a ratio in [1.0, 1.5) matches
                ' exactly one of the five bins. A ratio below 1.0 matches none: the block writes
                ' nothing and krt stays unchanged, which later sends control to the
                ' unsupported-scheme message.
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    ' t = (ratio − i1/10)/0.1 is the fractional position inside the bin. For Lx
                    ' 5000 and Ly 4000 the ratio is 1.25, so i1 = 12, i = 2 and t = 0.5, giving kn
                    ' = 0.0221 + 0.5 × (0.0229 − 0.0221) = 0.0225.
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    dn = (((qlx / qly) - (i1 / 10)) / 0.1) * (bdn(i + 1) - bdn(i)) + bdn(i)
                    dv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bdv(i + 1) - bdv(i)) + bdv(i)
                    ' k = qt·Lx·Ly/2 is the volume under a load rising linearly from 0 to qt
                    ' across the panel. For example, qt 10 with qlx 6 and qly 5 gives k = 150.
                    k = qt * qlx * qly / 2
                    ' Each result is coefficient × k × 100000, rounded to a whole number by the
                    ' "0" format. With qt 10 and both spans 5000, the ratio is 1.0, k = 125 and k0
                    ' = ad(0), so Text3(4) = 0.0206 × 125 × 100000 = 257500.
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' In this scheme Text3(2) and Text3(3) both receive kv; later blocks fill only
                    ' one of them or put different coefficients into each.
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0") : Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    ' Here dn goes to Text3(1) and dv to Text3(0); the next block, keyed to
                    ' _Tbr1_Button5, swaps these two targets.
                    Text3(1).Text = VB6.Format(dn * k * 100000, "0") : Text3(0).Text = VB6.Format(dv * k * 100000, "0")
                    ' With qt 10, qlx 6 and qly 5: k = 150, the divisor is 0.5·6/0.15 + 0.5·5/0.15
                    ' ≈ 36.67, and 150/36.67 ≈ 4.09. Multiplying by 0.35/0.15 gives about 9.55,
                    ' and by 1000 gives "9545".
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.15 + 0.5 * qly / 0.15) * 0.35 / 0.15 * 1000, "0")
                    ' At most one bin matches per block, so each matching block adds exactly one
                    ' to krt. A total above 1 produces the duplicate-scheme warning at the end.
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Same button set as block 1 except that _Tbr1_Button5 replaces _Tbr1_Button4; the tables
        ' are identical.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' These are the same coefficient values as block 1. They are reloaded because any
            ' earlier block may have overwritten the shared arrays.
            ak(0) = 0.0184 : ak(1) = 0.0205 : ak(2) = 0.0221 : ak(3) = 0.0229 : ak(4) = 0.0235 : ak(5) = 0.0241
            ad(0) = 0.0206 : ad(1) = 0.019 : ad(2) = 0.0173 : ad(3) = 0.0156 : ad(4) = 0.0137 : ad(5) = 0.012
            bk(0) = 0.0448 : bk(1) = 0.0477 : bk(2) = 0.0495 : bk(3) = 0.0504 : bk(4) = 0.0508 : bk(5) = 0.051
            bdn(0) = 0.0562 : bdn(1) = 0.0538 : bdn(2) = 0.0506 : bdn(3) = 0.047 : bdn(4) = 0.0431 : bdn(5) = 0.0387
            bdv(0) = 0.0332 : bdv(1) = 0.0302 : bdv(2) = 0.0271 : bdv(3) = 0.0237 : bdv(4) = 0.0204 : bdv(5) = 0.0168
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    dn = (((qlx / qly) - (i1 / 10)) / 0.1) * (bdn(i + 1) - bdn(i)) + bdn(i)
                    dv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bdv(i + 1) - bdv(i)) + bdv(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0") : Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    ' This is the only difference from block 1: dv goes to Text3(1) and dn to
                    ' Text3(0).
                    Text3(1).Text = VB6.Format(dv * k * 100000, "0") : Text3(0).Text = VB6.Format(dn * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.15 + 0.5 * qly / 0.15) * 0.35 / 0.15 * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        '2
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            ' Block 2 uses the all-Button2 combination with _Tbr2_Button1. Its tables also span
            ' Lx/Ly from 1.0 to 1.5, so ratios above 1.5 are refused in the same way.
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0206 : ak(1) = 0.0218 : ak(2) = 0.0227 : ak(3) = 0.0231 : ak(4) = 0.0233 : ak(5) = 0.0233
            ad(0) = 0.0184 : ad(1) = 0.016 : ad(2) = 0.0137 : ad(3) = 0.0112 : ad(4) = 0.009 : ad(5) = 0.0072
            ' bkn and bkv give separate coefficients for Text3(2) and Text3(3); both sit on the
            ' same 1.0 to 1.5 grid in 0.1 steps.
            bkn(0) = 0.0562 : bkn(1) = 0.0576 : bkn(2) = 0.058 : bkn(3) = 0.0577 : bkn(4) = 0.0569 : bkn(5) = 0.0556
            bkv(0) = 0.0332 : bkv(1) = 0.0353 : bkv(2) = 0.0357 : bkv(3) = 0.0376 : bkv(4) = 0.038 : bkv(5) = 0.0382
            bd(0) = 0.0446 : bd(1) = 0.0411 : bd(2) = 0.0372 : bd(3) = 0.0336 : bd(4) = 0.0302 : bd(5) = 0.0276
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    ' kn1 and kv1 come from bkn and bkv, and d from bd; all three use the same t
                    ' as kn and k0.
                    kn1 = (((qlx / qly) - (i1 / 10)) / 0.1) * (bkn(i + 1) - bkn(i)) + bkn(i)
                    kv1 = (((qlx / qly) - (i1 / 10)) / 0.1) * (bkv(i + 1) - bkv(i)) + bkv(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' kv1 goes to Text3(2) and kn1 to Text3(3); the _Tbr2_Button2 block below
                    ' writes them the other way round.
                    Text3(2).Text = VB6.Format(kv1 * k * 100000, "0") : Text3(3).Text = VB6.Format(kn1 * k * 100000, "0")
                    ' The single bd coefficient fills both Text3(1) and Text3(0), so these two
                    ' results are always equal in this scheme.
                    Text3(1).Text = VB6.Format(d * k * 100000, "0") : Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.15 + 0.5 * qly / 0.15) * 0.35 / 0.15 * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Same buttons as block 2 but with _Tbr2_Button2; the tables are identical and only the
        ' Text3(2)/Text3(3) assignment is swapped.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0206 : ak(1) = 0.0218 : ak(2) = 0.0227 : ak(3) = 0.0231 : ak(4) = 0.0233 : ak(5) = 0.0233
            ad(0) = 0.0184 : ad(1) = 0.016 : ad(2) = 0.0137 : ad(3) = 0.0112 : ad(4) = 0.009 : ad(5) = 0.0072
            bkn(0) = 0.0562 : bkn(1) = 0.0576 : bkn(2) = 0.058 : bkn(3) = 0.0577 : bkn(4) = 0.0569 : bkn(5) = 0.0556
            bkv(0) = 0.0332 : bkv(1) = 0.0353 : bkv(2) = 0.0357 : bkv(3) = 0.0376 : bkv(4) = 0.038 : bkv(5) = 0.0382
            bd(0) = 0.0446 : bd(1) = 0.0411 : bd(2) = 0.0372 : bd(3) = 0.0336 : bd(4) = 0.0302 : bd(5) = 0.0276
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kn1 = (((qlx / qly) - (i1 / 10)) / 0.1) * (bkn(i + 1) - bkn(i)) + bkn(i)
                    kv1 = (((qlx / qly) - (i1 / 10)) / 0.1) * (bkv(i + 1) - bkv(i)) + bkv(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' This is the swap: kn1 goes to Text3(2) and kv1 to Text3(3).
                    Text3(2).Text = VB6.Format(kn1 * k * 100000, "0") : Text3(3).Text = VB6.Format(kv1 * k * 100000, "0")
                    Text3(1).Text = VB6.Format(d * k * 100000, "0") : Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.15 + 0.5 * qly / 0.15) * 0.35 / 0.15 * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        '3
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button4.Checked = True And qt > 0) Then
            ' Block 3 is keyed to __Tb1_0_Button1 with the other three groups on Button2 and
            ' _Tbr1_Button4. It still uses the 1.0 to 1.5 grid, with separate tables for kv and d.
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' These are new values for ak and ad, reloaded from scratch so that earlier blocks
            ' cannot leak into this one.
            ak(0) = 0.0216 : ak(1) = 0.0229 : ak(2) = 0.0236 : ak(3) = 0.0239 : ak(4) = 0.0241 : ak(5) = 0.0241
            ad(0) = 0.0194 : ad(1) = 0.0178 : ad(2) = 0.0161 : ad(3) = 0.0145 : ad(4) = 0.0131 : ad(5) = 0.0117
            bk(0) = 0.0502 : bk(1) = 0.0515 : bk(2) = 0.0521 : bk(3) = 0.0522 : bk(4) = 0.0519 : bk(5) = 0.0514
            bd(0) = 0.0588 : bd(1) = 0.0554 : bd(2) = 0.0517 : bd(3) = 0.0477 : bd(4) = 0.0432 : bd(5) = 0.0387
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0") : Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    ' Only Text3(1) gets d; Text3(0) keeps the "0" set at the start unless another
                    ' block writes it.
                    Text3(1).Text = VB6.Format(d * k * 100000, "0")
                    ' This scheme drops the 0.35/0.15 factor and divides by 0.4 instead of 0.15.
                    ' With qt 10, qlx 6 and qly 5: k = 150, the divisor is 7.5 + 6.25 = 13.75, and
                    ' 150/13.75 × 1000 gives "10909".
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.4 + 0.5 * qly / 0.4) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart of block 3, with Button1 on __Tb1_2 instead of __Tb1_0 and _Tbr1_Button5.
        ' The tables and formulas are identical.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0216 : ak(1) = 0.0229 : ak(2) = 0.0236 : ak(3) = 0.0239 : ak(4) = 0.0241 : ak(5) = 0.0241
            ad(0) = 0.0194 : ad(1) = 0.0178 : ad(2) = 0.0161 : ad(3) = 0.0145 : ad(4) = 0.0131 : ad(5) = 0.0117
            bk(0) = 0.0502 : bk(1) = 0.0515 : bk(2) = 0.0521 : bk(3) = 0.0522 : bk(4) = 0.0519 : bk(5) = 0.0514
            bd(0) = 0.0588 : bd(1) = 0.0554 : bd(2) = 0.0517 : bd(3) = 0.0477 : bd(4) = 0.0432 : bd(5) = 0.0387
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0") : Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    ' The difference from block 3 is that d goes to Text3(0) rather than Text3(1).
                    Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.4 + 0.5 * qly / 0.4) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        sys9 = sys8
        '4
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            ' Block 4 is keyed to __Tb1_1_Button1 with the rest on Button2 and _Tbr2_Button1, over
            ' the same 1.0 to 1.5 ratio grid.
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0194 : ak(1) = 0.0211 : ak(2) = 0.0228 : ak(3) = 0.0243 : ak(4) = 0.0257 : ak(5) = 0.0271
            ad(0) = 0.0216 : ad(1) = 0.0198 : ad(2) = 0.0178 : ad(3) = 0.0153 : ad(4) = 0.0132 : ad(5) = 0.012
            ' bk and bd are reloaded with this scheme's own values; bk feeds the single kv result
            ' and bd feeds both d results.
            bk(0) = 0.0588 : bk(1) = 0.0614 : bk(2) = 0.0633 : bk(3) = 0.0644 : bk(4) = 0.065 : bk(5) = 0.0652
            bd(0) = 0.0502 : bd(1) = 0.048 : bd(2) = 0.0435 : bd(3) = 0.0418 : bd(4) = 0.0396 : bd(5) = 0.0357
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' Only Text3(3) receives kv here; Text3(2) stays "0" unless another block
                    ' writes it.
                    Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    ' d fills both Text3(1) and Text3(0), so the two values are always equal in
                    ' this scheme.
                    Text3(1).Text = VB6.Format(d * k * 100000, "0") : Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.4 + 0.5 * qly / 0.4) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart of block 4, with Button1 on __Tb1_3 and _Tbr2_Button2. The tables are
        ' identical.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0194 : ak(1) = 0.0211 : ak(2) = 0.0228 : ak(3) = 0.0243 : ak(4) = 0.0257 : ak(5) = 0.0271
            ad(0) = 0.0216 : ad(1) = 0.0198 : ad(2) = 0.0178 : ad(3) = 0.0153 : ad(4) = 0.0132 : ad(5) = 0.012
            bk(0) = 0.0588 : bk(1) = 0.0614 : bk(2) = 0.0633 : bk(3) = 0.0644 : bk(4) = 0.065 : bk(5) = 0.0652
            bd(0) = 0.0502 : bd(1) = 0.048 : bd(2) = 0.0435 : bd(3) = 0.0418 : bd(4) = 0.0396 : bd(5) = 0.0357
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' The difference from block 4 is that kv goes to Text3(2) rather than
                    ' Text3(3).
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0")
                    Text3(1).Text = VB6.Format(d * k * 100000, "0") : Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (0.5 * qlx / 0.4 + 0.5 * qly / 0.4) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        '5
        If (__Tb1_0_Button3.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            ' Block 5 is keyed to __Tb1_0_Button3 with the rest on Button2 and _Tbr1_Button5. Its
            ' ak and bk values fall as the ratio grows, unlike the earlier schemes.
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0718 : ak(1) = 0.0672 : ak(2) = 0.0634 : ak(3) = 0.0598 : ak(4) = 0.0565 : ak(5) = 0.053
            ad(0) = 0.0042 : ad(1) = 0.0037 : ad(2) = 0.0031 : ad(3) = 0.0025 : ad(4) = 0.0019 : ad(5) = 0.0012
            bk(0) = 0.1412 : bk(1) = 0.1308 : bk(2) = 0.1222 : bk(3) = 0.1143 : bk(4) = 0.1069 : bk(5) = 0.1003
            bd(0) = 0.0422 : bd(1) = 0.035 : bd(2) = 0.029 : bd(3) = 0.024 : bd(4) = 0.02 : bd(5) = 0.0168
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0") : Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    Text3(1).Text = VB6.Format(d * k * 100000, "0")
                    ' Here the divisor is simply qlx + qly. With qt 10, qlx 6 and qly 5: 150/11 ×
                    ' 1000 gives "13636".
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If (qlx > 3000 Or qly > 3000) And _
    (dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo L1
        ' Counterpart of block 5, with Button3 on __Tb1_2 and _Tbr1_Button4. The tables are
        ' identical and d goes to Text3(0) instead of Text3(1).
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button4.Checked = True And qt > 0) Then
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' These are the same values as block 5, reloaded because the arrays are shared between
            ' all blocks.
            ak(0) = 0.0718 : ak(1) = 0.0672 : ak(2) = 0.0634 : ak(3) = 0.0598 : ak(4) = 0.0565 : ak(5) = 0.053
            ad(0) = 0.0042 : ad(1) = 0.0037 : ad(2) = 0.0031 : ad(3) = 0.0025 : ad(4) = 0.0019 : ad(5) = 0.0012
            bk(0) = 0.1412 : bk(1) = 0.1308 : bk(2) = 0.1222 : bk(3) = 0.1143 : bk(4) = 0.1069 : bk(5) = 0.1003
            bd(0) = 0.0422 : bd(1) = 0.035 : bd(2) = 0.029 : bd(3) = 0.024 : bd(4) = 0.02 : bd(5) = 0.0168
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0") : Text3(3).Text = VB6.Format(kv * k * 100000, "0")
                    Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    ' Same Text3(7) formula as block 5, with qlx + qly as the divisor.
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If (qlx > 3000 Or qly > 3000) And _
    (dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999)) Then GoTo L0
        '6
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            ' Block 6 is keyed to __Tb1_1_Button3 with the rest on Button2 and _Tbr2_Button2. It
            ' differs from the later block at __Tb1_1_Button3 with _Tbr2_Button1 only in the Tbr2
            ' button and in its tables.
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' In this scheme ad and bd grow with the ratio, while ak starts very small.
            ak(0) = 0.0042 : ak(1) = 0.0047 : ak(2) = 0.0053 : ak(3) = 0.0057 : ak(4) = 0.006 : ak(5) = 0.0063
            ad(0) = 0.0718 : ad(1) = 0.0758 : ad(2) = 0.079 : ad(3) = 0.081 : ad(4) = 0.0826 : ad(5) = 0.0828
            bk(0) = 0.0422 : bk(1) = 0.0509 : bk(2) = 0.06 : bk(3) = 0.0692 : bk(4) = 0.0785 : bk(5) = 0.0876
            bd(0) = 0.1412 : bd(1) = 0.151 : bd(2) = 0.16 : bd(3) = 0.1675 : bd(4) = 0.174 : bd(5) = 0.179
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' kv goes only to Text3(3), and d to Text3(1) and, on the next line, Text3(0).
                    Text3(3).Text = VB6.Format(kv * k * 100000, "0") : Text3(1).Text = VB6.Format(d * k * 100000, "0")
                    Text3(0).Text = VB6.Format(d * k * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If dsys5 <> 5 Then GoTo L1
        ' Counterpart of block 6, with Button3 on __Tb1_3 and _Tbr2_Button1. The tables are
        ' identical and kv goes to Text3(2).
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button3.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            If qlx / qly > 1.5 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 1.5 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0042 : ak(1) = 0.0047 : ak(2) = 0.0053 : ak(3) = 0.0057 : ak(4) = 0.006 : ak(5) = 0.0063
            ad(0) = 0.0718 : ad(1) = 0.0758 : ad(2) = 0.079 : ad(3) = 0.081 : ad(4) = 0.0826 : ad(5) = 0.0828
            bk(0) = 0.0422 : bk(1) = 0.0509 : bk(2) = 0.06 : bk(3) = 0.0692 : bk(4) = 0.0785 : bk(5) = 0.0876
            bd(0) = 0.1412 : bd(1) = 0.151 : bd(2) = 0.16 : bd(3) = 0.1675 : bd(4) = 0.174 : bd(5) = 0.179
            Dim i As Short = -1
            For i1 = 10 To 14 Step 1
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + 1) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qlx / qly) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * k * 100000, "0") : Text3(5).Text = VB6.Format(kn * k * 100000, "0")
                    ' The difference from block 6 is that kv goes to Text3(2) rather than
                    ' Text3(3).
                    Text3(2).Text = VB6.Format(kv * k * 100000, "0")
                    Text3(1).Text = VB6.Format(d * k * 100000, "0") : Text3(0).Text = VB6.Format(d * k * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If syscheck = "" Then GoTo L0
        '7
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            ' Block 7 works on Ly/Lx instead of Lx/Ly, covering 0.3 to 1.0. Ratios under 0.3 are
            ' refused with a message saying Ly/Lx must be at least 0.3, and a panel with Ly longer
            ' than Lx matches no bin and adds nothing to krt.
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' There are eight entries, with index i belonging to the ratio 0.3 + 0.1·i. Only ak
            ' and ad are needed because this scheme writes just Text3(4), Text3(5) and Text3(7).
            ak(0) = 0.0045 : ak(1) = 0.0071 : ak(2) = 0.0094 : ak(3) = 0.0111 : ak(4) = 0.0123 : ak(5) = 0.0131 : ak(6) = 0.0134 : ak(7) = 0.0133
            ad(0) = 0.0086 : ad(1) = 0.0138 : ad(2) = 0.019 : ad(3) = 0.0234 : ad(4) = 0.0271 : ad(5) = 0.0297 : ad(6) = 0.0313 : ad(7) = 0.0327
            Dim i As Short = -1
            ' The top bin edge of 1.0 is excluded, so equal spans would match nothing. For
            ' example, with Lx = Ly = 5000, qly1 = 4.999 gives 0.9998 in the 0.9 bin (i = 6), and
            ' t ≈ (1 − 0.9)/0.1 ≈ 1 yields about ak(7). qly1 is a field, so this nudge stays in
            ' effect for the later blocks of this call.
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            ' i runs from 0 to 6 here, so i = i1 − 3 and entry i + 1 is at most 7.
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    k = qt * qlx * qly / 2
                    ' These results scale with qt·qlx² instead of k. With qt 10, qlx 5 and equal
                    ' spans: 10 × 25 = 250, times 0.0133 times 100000 gives 332500. k is still
                    ' computed, but only for Text3(7).
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If dsys4 <> 4 Or (dsys7 <> 4 And Abs((Minute(ttime)) - (Minute(TimeOfDay))) > 2) Then GoTo L1
        ' Block keyed to Button1 on __Tb1_0 to __Tb1_2, Button3 on __Tb1_3 and _Tbr2_Button2. It
        ' uses the same tables, ratio range and outputs as block 7.
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button3.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0045 : ak(1) = 0.0071 : ak(2) = 0.0094 : ak(3) = 0.0111 : ak(4) = 0.0123 : ak(5) = 0.0131 : ak(6) = 0.0134 : ak(7) = 0.0133
            ad(0) = 0.0086 : ad(1) = 0.0138 : ad(2) = 0.019 : ad(3) = 0.0234 : ad(4) = 0.0271 : ad(5) = 0.0297 : ad(6) = 0.0313 : ad(7) = 0.0327
            Dim i As Short = -1
            ' Same equal-span nudge as block 7, so Ly/Lx = 1 resolves to the last table entry.
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If

        If dsys44 <> 4 Or (dsys77 <> 4 And Abs((Minute(ttime)) - (Minute(TimeOfDay))) > 5) Then GoTo L0
        '9
        If (__Tb1_0_Button3.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr1_Button4.Checked = True And qt > 0) Then
            ' Block 9 goes back to Lx/Ly but extends the range to 2.0 on an uneven grid. Ratios
            ' above 2 are refused with a message saying Lx/Ly must be at most 2.0.
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' The four entries belong to the ratios 1.0, 1.2, 1.5 and 2.0, not to even 0.1 steps.
            ak(0) = 0.0327 : ak(1) = 0.0351 : ak(2) = 0.0424 : ak(3) = 0.051
            ad(0) = 0.0133 : ad(1) = 0.0126 : ad(2) = 0.0106 : ad(3) = 0.007
            Dim i As Short = -1
            ' The last bin excludes 2.0, so an exact 2 is pushed just below it. For example, Lx
            ' 8000 and Ly 4000 land in the 1.5 bin with t = (2 − 1.5)/0.5 = 1, which gives ak(3).
            If qlx / qly = 2 Then qly1 = qly + 0.001
            ' The loop visits i1 = 10, then 12, then 14. That last pass rewrites i1 to 15, after
            ' which Next adds 2 to reach 17 and the loop ends, so there are exactly three bins.
            For i1 = 10 To 15 Step 2
                Dim b As Double
                ' b is the width of the current bin and is used both for the bin's upper edge and
                ' as the interpolation divisor.
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                ' Jumping from 14 to 15 moves the third bin's lower edge to 1.5 and also
                ' guarantees the loop stops after this pass.
                If i1 = 14 Then i1 = 15 : b = 0.5
                ' i takes the values 0, 1 and 2, pairing each bin with table entries i and i + 1.
                i = i + 1
                ' The upper edge (i1 + b·10)/10 works out to 1.2, 1.5 and 2.0 for the three
                ' passes.
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    ' Dividing by b normalises t to the bin's width. For example, a ratio of 1.75
                    ' gives t = (1.75 − 1.5)/0.5 = 0.5, so kn = 0.0424 + 0.5 × (0.051 − 0.0424) =
                    ' 0.0467.
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    k = qt * qlx * qly / 2
                    ' These results scale with qt·qly². A match needs Lx/Ly of at least 1.0, so
                    ' qly is never the longer span here.
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If dsys4 <> 4 Or (dsys7 <> 4 And Abs((Minute(ttime)) - (Minute(TimeOfDay))) > 2) Then GoTo L1
        ' Block keyed to Button1 on __Tb1_0, __Tb1_1 and __Tb1_3, Button3 on __Tb1_2 and
        ' _Tbr1_Button5. It uses the same tables, grid and outputs as block 9.
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0327 : ak(1) = 0.0351 : ak(2) = 0.0424 : ak(3) = 0.051
            ad(0) = 0.0133 : ad(1) = 0.0126 : ad(2) = 0.0106 : ad(3) = 0.007
            Dim i As Short = -1
            ' Same exact-2.0 nudge as block 9.
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                ' Same rewrite from 14 to 15 as in block 9: it sets the last bin and ends the
                ' loop.
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        If dsys44 <> 4 Or (dsys77 <> 4 And Abs((Minute(ttime)) - (Minute(TimeOfDay))) > 5) Then GoTo L0
        '8
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            ' Block 8 returns to the Ly/Lx grid from 0.3 to 1.0, with the same refusal for ratios
            ' under 0.3, and adds a bk table for a third result.
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' The first two ak entries are zero, so any Ly/Lx in [0.3, 0.4) gives kn = 0 and
            ' Text3(5) shows "0".
            ak(0) = 0 : ak(1) = 0 : ak(2) = 0.0018 : ak(3) = 0.0038 : ak(4) = 0.0058 : ak(5) = 0.0078 : ak(6) = 0.0094 : ak(7) = 0.0108
            ad(0) = 0.0015 : ad(1) = 0.0041 : ad(2) = 0.0077 : ad(3) = 0.0122 : ad(4) = 0.0162 : ad(5) = 0.02 : ad(6) = 0.0229 : ad(7) = 0.0251
            ' bk falls as Ly/Lx grows, and its eight entries share the 0.3 + 0.1·i grid with ak
            ' and ad.
            bk(0) = 0.1504 : bk(1) = 0.1342 : bk(2) = 0.1158 : bk(3) = 0.1003
            bk(4) = 0.0864 : bk(5) = 0.0746 : bk(6) = 0.0655 : bk(7) = 0.0574
            Dim i As Short = -1
            ' Same equal-span nudge as block 7, so a square panel uses the last table entry.
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qly / qlx) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    ' kv is scaled by qt·qly², while the two results on the previous line use
                    ' qt·qlx²; kv goes to Text3(3).
                    Text3(3).Text = VB6.Format(kv * qt * qly ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Block keyed to Button1 on __Tb1_0 and __Tb1_2, Button2 on __Tb1_1, Button3 on __Tb1_3
        ' and _Tbr2_Button2. It uses block 8's tables.
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button3.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0 : ak(1) = 0 : ak(2) = 0.0018 : ak(3) = 0.0038 : ak(4) = 0.0058 : ak(5) = 0.0078 : ak(6) = 0.0094 : ak(7) = 0.0108
            ad(0) = 0.0015 : ad(1) = 0.0041 : ad(2) = 0.0077 : ad(3) = 0.0122 : ad(4) = 0.0162 : ad(5) = 0.02 : ad(6) = 0.0229 : ad(7) = 0.0251
            bk(0) = 0.1504 : bk(1) = 0.1342 : bk(2) = 0.1158 : bk(3) = 0.1003
            bk(4) = 0.0864 : bk(5) = 0.0746 : bk(6) = 0.0655 : bk(7) = 0.0574
            Dim i As Short = -1
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qly / qlx) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    ' The difference from block 8 is that kv goes to Text3(2) instead of Text3(3).
                    Text3(2).Text = VB6.Format(kv * qt * qly ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Block keyed to Button3 on __Tb1_0, Button1 on __Tb1_1 and __Tb1_3, Button2 on __Tb1_2
        ' and _Tbr1_Button4. It uses block 9's uneven Lx/Ly grid up to 2.0, with its own ak, ad
        ' and bd tables.
        If (__Tb1_0_Button3.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr1_Button4.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0251 : ak(1) = 0.0288 : ak(2) = 0.0336 : ak(3) = 0.0449
            ad(0) = 0.0108 : ad(1) = 0.0117 : ad(2) = 0.012 : ad(3) = 0.0092
            bd(0) = 0.0574 : bd(1) = 0.0451 : bd(2) = 0.033 : bd(3) = 0.0212
            Dim i As Short = -1
            ' Same exact-2.0 nudge as block 9.
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                ' The same loop-variable rewrite to 15 sets the last bin to [1.5, 2.0) and stops
                ' the loop.
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / b) * (bd(i + 1) - bd(i)) + bd(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    ' d is scaled by qt·qlx², whereas kn and k0 use qly²; it goes to Text3(1).
                    Text3(1).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart of the previous block, with Button2 on __Tb1_0, Button3 on __Tb1_2 and
        ' _Tbr1_Button5. The tables are identical.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0251 : ak(1) = 0.0288 : ak(2) = 0.0336 : ak(3) = 0.0449
            ad(0) = 0.0108 : ad(1) = 0.0117 : ad(2) = 0.012 : ad(3) = 0.0092
            bd(0) = 0.0574 : bd(1) = 0.0451 : bd(2) = 0.033 : bd(3) = 0.0212
            Dim i As Short = -1
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qlx / qly) - (i1 / 10)) / b) * (bd(i + 1) - bd(i)) + bd(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    ' The difference from the previous block is that d goes to Text3(0).
                    Text3(0).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Block keyed to Button2 on __Tb1_0 and __Tb1_2, Button3 on __Tb1_1, Button1 on __Tb1_3
        ' and _Tbr2_Button1. It uses the Ly/Lx grid from 0.3 to 1.0.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' Here ak rises and then falls across the grid, so kn peaks in the middle ratios
            ' rather than at an end.
            ak(0) = 0.0044 : ak(1) = 0.0067 : ak(2) = 0.0077 : ak(3) = 0.0079
            ak(4) = 0.0078 : ak(5) = 0.0076 : ak(6) = 0.007 : ak(7) = 0.0063
            ad(0) = 0.0073 : ad(1) = 0.0099 : ad(2) = 0.0115 : ad(3) = 0.0119
            ad(4) = 0.0118 : ad(5) = 0.0131 : ad(6) = 0.0145 : ad(7) = 0.0158
            bd(0) = 0.0212 : bd(1) = 0.0227 : bd(2) = 0.0228 : bd(3) = 0.0262
            bd(4) = 0.0294 : bd(5) = 0.0322 : bd(6) = 0.0344 : bd(7) = 0.0365
            Dim i As Short = -1
            ' Same equal-span nudge, so a square panel resolves to entry 7 of each table.
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qly / qlx) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    ' bd fills both Text3(1) and Text3(0), scaled by qt·qly².
                    Text3(1).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0") : Text3(0).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart keyed to Button1 on __Tb1_1, Button3 on __Tb1_3 and _Tbr2_Button2. It has
        ' the same tables and writes the same five boxes as the previous block.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button3.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0044 : ak(1) = 0.0067 : ak(2) = 0.0077 : ak(3) = 0.0079
            ak(4) = 0.0078 : ak(5) = 0.0076 : ak(6) = 0.007 : ak(7) = 0.0063
            ad(0) = 0.0073 : ad(1) = 0.0099 : ad(2) = 0.0115 : ad(3) = 0.0119
            ad(4) = 0.0118 : ad(5) = 0.0131 : ad(6) = 0.0145 : ad(7) = 0.0158
            bd(0) = 0.0212 : bd(1) = 0.0227 : bd(2) = 0.0228 : bd(3) = 0.0262
            bd(4) = 0.0294 : bd(5) = 0.0322 : bd(6) = 0.0344 : bd(7) = 0.0365
            Dim i As Short = -1
            ' Same equal-span nudge as the previous block.
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qly / qlx) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    Text3(1).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0") : Text3(0).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Block keyed to Button3 on __Tb1_0, Button1 on __Tb1_2, Button2 elsewhere and
        ' _Tbr1_Button4. It uses the uneven Lx/Ly grid up to 2.0.
        If (__Tb1_0_Button3.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button4.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0158 : ak(1) = 0.018 : ak(2) = 0.0198 : ak(3) = 0.0208
            ' ad drops to 0.0009 at Lx/Ly = 2.0, so k0 and Text3(4) become small near the top of
            ' the range.
            ad(0) = 0.0063 : ad(1) = 0.005 : ad(2) = 0.0031 : ad(3) = 0.0009
            bk(0) = 0.0365 : bk(1) = 0.0393 : bk(2) = 0.0414 : bk(3) = 0.0425
            Dim i As Short = -1
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                ' The rewrite to 15 again defines the [1.5, 2.0) bin and ends the loop.
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qlx / qly) - (i1 / 10)) / b) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    ' kv fills both Text3(2) and Text3(3), scaled by qt·qlx².
                    Text3(2).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0") : Text3(3).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart with Button1 on __Tb1_0, Button3 on __Tb1_2 and _Tbr1_Button5. The tables
        ' and outputs are identical to the previous block.
        If (__Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0158 : ak(1) = 0.018 : ak(2) = 0.0198 : ak(3) = 0.0208
            ad(0) = 0.0063 : ad(1) = 0.005 : ad(2) = 0.0031 : ad(3) = 0.0009
            bk(0) = 0.0365 : bk(1) = 0.0393 : bk(2) = 0.0414 : bk(3) = 0.0425
            Dim i As Short = -1
            ' Same exact-2.0 nudge as the previous block.
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qlx / qly) - (i1 / 10)) / b) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0") : Text3(3).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0")
                    Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Block keyed to Button3 on __Tb1_1, Button2 elsewhere and _Tbr2_Button1. It has the same
        ' buttons as block 6 except for the Tbr2 button, and uses the Ly/Lx grid with four tables.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button3.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr2_Button1.Checked = True And qt > 0) Then
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ' ak(0) is zero and ak(1) nearly zero, so Text3(5) stays at or near "0" for Ly/Lx
            ' below 0.4.
            ak(0) = 0 : ak(1) = 0.0001 : ak(2) = 0.0015 : ak(3) = 0.0033 : ak(4) = 0.0049 : ak(5) = 0.0064 : ak(6) = 0.0073 : ak(7) = 0.0073
            ad(0) = 0.0024 : ad(1) = 0.0048 : ad(2) = 0.0068 : ad(3) = 0.0083 : ad(4) = 0.0092 : ad(5) = 0.0099 : ad(6) = 0.0108 : ad(7) = 0.0118
            bd(0) = 0.0083 : bd(1) = 0.0131 : bd(2) = 0.0158 : bd(3) = 0.0166 : bd(4) = 0.0202 : bd(5) = 0.0241 : bd(6) = 0.0272 : bd(7) = 0.0301
            bk(0) = 0.1369 : bk(1) = 0.1147 : bk(2) = 0.0996 : bk(3) = 0.0728
            bk(4) = 0.0565 : bk(5) = 0.0453 : bk(6) = 0.039 : bk(7) = 0.0345
            Dim i As Short = -1
            ' Same equal-span nudge, keeping a square panel inside the 0.9 bin.
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qly / qlx) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qly / qlx) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    ' kv goes to Text3(3) and d to Text3(1) and, on the next line, Text3(0); all
                    ' three scale with qt·qly².
                    Text3(3).Text = VB6.Format(kv * qt * qly ^ 2 * 100000, "0") : Text3(1).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
                    Text3(0).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart with Button3 on __Tb1_3 instead of __Tb1_1 and _Tbr2_Button2. It has the
        ' same tables as the previous block.
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button3.Checked = True And _
        _Tbr2_Button2.Checked = True And qt > 0) Then
            If qly / qlx < 0.3 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Ly/Lx >= 0.3 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0 : ak(1) = 0.0001 : ak(2) = 0.0015 : ak(3) = 0.0033 : ak(4) = 0.0049 : ak(5) = 0.0064 : ak(6) = 0.0073 : ak(7) = 0.0073
            ad(0) = 0.0024 : ad(1) = 0.0048 : ad(2) = 0.0068 : ad(3) = 0.0083 : ad(4) = 0.0092 : ad(5) = 0.0099 : ad(6) = 0.0108 : ad(7) = 0.0118
            bd(0) = 0.0083 : bd(1) = 0.0131 : bd(2) = 0.0158 : bd(3) = 0.0166 : bd(4) = 0.0202 : bd(5) = 0.0241 : bd(6) = 0.0272 : bd(7) = 0.0301
            bk(0) = 0.1369 : bk(1) = 0.1147 : bk(2) = 0.0996 : bk(3) = 0.0728
            bk(4) = 0.0565 : bk(5) = 0.0453 : bk(6) = 0.039 : bk(7) = 0.0345
            Dim i As Short = -1
            If qly / qlx = 1 Then qly1 = qly - 0.001 ' При qy/qx=1 не определяются коэффициенты ! Определяется линейной интерполяцией ak(0)
            For i1 = 3 To 9 Step 1
                i = i + 1
                If (qly1 / qlx >= i1 / 10 And qly1 / qlx < (i1 + 1) / 10) Then
                    kn = (((qly / qlx) - (i1 / 10)) / 0.1) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qly / qlx) - (i1 / 10)) / 0.1) * (ad(i + 1) - ad(i)) + ad(i)
                    d = (((qly / qlx) - (i1 / 10)) / 0.1) * (bd(i + 1) - bd(i)) + bd(i)
                    kv = (((qly / qlx) - (i1 / 10)) / 0.1) * (bk(i + 1) - bk(i)) + bk(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qlx ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qlx ^ 2 * 100000, "0")
                    ' The difference from the previous block is that kv goes to Text3(2) instead
                    ' of Text3(3).
                    Text3(2).Text = VB6.Format(kv * qt * qly ^ 2 * 100000, "0") : Text3(1).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0")
                    Text3(0).Text = VB6.Format(d * qt * qly ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Block keyed to Button3 on __Tb1_0, Button2 elsewhere and _Tbr1_Button4. It has the same
        ' buttons as block 5 except for the Tbr1 button, and uses the uneven Lx/Ly grid with four
        ' tables.
        If (__Tb1_0_Button3.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button4.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0118 : ak(1) = 0.0138 : ak(2) = 0.0162 : ak(3) = 0.0188
            ad(0) = 0.0073 : ad(1) = 0.0066 : ad(2) = 0.0044 : ad(3) = 0.002
            bk(0) = 0.0301 : bk(1) = 0.0347 : bk(2) = 0.0382 : bk(3) = 0.0412
            bd(0) = 0.0345 : bd(1) = 0.026 : bd(2) = 0.0182 : bd(3) = 0.0112
            Dim i As Short = -1
            ' Same exact-2.0 nudge as block 9.
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                ' Same rewrite to 15, which closes the loop after the third bin.
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qlx / qly) - (i1 / 10)) / b) * (bk(i + 1) - bk(i)) + bk(i)
                    d = (((qlx / qly) - (i1 / 10)) / b) * (bd(i + 1) - bd(i)) + bd(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0") : Text3(3).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0")
                    ' d goes to Text3(1), scaled like kv by qt·qlx².
                    Text3(1).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' Counterpart with Button3 on __Tb1_2 and _Tbr1_Button5. It has the same tables as the
        ' previous block, but d goes to Text3(0).
        If (__Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button3.Checked = True And __Tb1_3_Button2.Checked = True And _
        _Tbr1_Button5.Checked = True And qt > 0) Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при треугольной нагрузке должно быть Lx/Ly <= 2.0 !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True : Exit Sub
            End If
            ak(0) = 0.0118 : ak(1) = 0.0138 : ak(2) = 0.0162 : ak(3) = 0.0188
            ad(0) = 0.0073 : ad(1) = 0.0066 : ad(2) = 0.0044 : ad(3) = 0.002
            bk(0) = 0.0301 : bk(1) = 0.0347 : bk(2) = 0.0382 : bk(3) = 0.0412
            bd(0) = 0.0345 : bd(1) = 0.026 : bd(2) = 0.0182 : bd(3) = 0.0112
            Dim i As Short = -1
            If qlx / qly = 2 Then qly1 = qly + 0.001
            For i1 = 10 To 15 Step 2
                Dim b As Double
                If i1 = 10 Then b = 0.2
                If i1 = 12 Then b = 0.3
                If i1 = 14 Then i1 = 15 : b = 0.5
                i = i + 1
                If (qlx / qly1 >= i1 / 10 And qlx / qly1 < (i1 + b * 10) / 10) Then
                    kn = (((qlx / qly) - (i1 / 10)) / b) * (ak(i + 1) - ak(i)) + ak(i)
                    k0 = (((qlx / qly) - (i1 / 10)) / b) * (ad(i + 1) - ad(i)) + ad(i)
                    kv = (((qlx / qly) - (i1 / 10)) / b) * (bk(i + 1) - bk(i)) + bk(i)
                    d = (((qlx / qly) - (i1 / 10)) / b) * (bd(i + 1) - bd(i)) + bd(i)
                    k = qt * qlx * qly / 2
                    Text3(4).Text = VB6.Format(k0 * qt * qly ^ 2 * 100000, "0") : Text3(5).Text = VB6.Format(kn * qt * qly ^ 2 * 100000, "0")
                    Text3(2).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0") : Text3(3).Text = VB6.Format(kv * qt * qlx ^ 2 * 100000, "0")
                    ' The difference from the previous block is that d is written to Text3(0).
                    Text3(0).Text = VB6.Format(d * qt * qlx ^ 2 * 100000, "0") : Text3(7).Text = VB6.Format(k / (qlx + qly) * 1000, "0")
                    krt = krt + 1
                End If
            Next i1
        End If
        ' momtre runs once every triangular block has been tried, before the GoTo 2 test, so it
        ' runs whether or not a scheme matched.
        momtre()
        ' ifix is cleared here so that the exit test below reacts only to a value set after this
        ' point, by raspr.
        ifix = 0
        ' A nonzero triangular load that no block matched skips raspr and the button checks. At
        ' label 2 krt is still 0, so the unsupported-scheme message appears and the buttons stay
        ' disabled from the start.
        If (qt <> 0 And krt = 0) Then GoTo 2
        ' raspr runs only for a nonzero uniform load; when qr is 0, krr was already set to 1 at
        ' the start.
        If Not qr = 0 Then
            raspr()
        End If
        ' When ifix ends up as 1, the call stops before the buttons, momtre1 and the status label
        ' are updated.
        If ifix = 1 Then Exit Sub
        ' Command1 is enabled when any of Text3(4), Text3(0) or Text3(1) is nonzero. Val reads the
        ' formatted strings, so a value that rounded to "0" counts as absent.
        If Val(Text3(4).Text) = 0 And Val(Text3(0).Text) = 0 And Val(Text3(1).Text) = 0 Then Command1.Enabled = False Else Command1.Enabled = True
        ' Command2 follows Text3(2), Text3(3) and Text3(5) in the same way.
        If Val(Text3(2).Text) = 0 And Val(Text3(3).Text) = 0 And Val(Text3(5).Text) = 0 Then Command2.Enabled = False Else Command2.Enabled = True
        ' Command3 depends only on Text3(7).
        If Val(Text3(7).Text) = 0 Then Command3.Enabled = False Else Command3.Enabled = True
2:
        ' momtre1 runs on both the normal path and the GoTo 2 path.
        momtre1()
        ' The warning says the uniform-load schemes are duplicated. It shows only when krr exceeds
        ' 1; with qr = 0, krr stays at the 1 set at the start.
        If krr > 1 Then
            MsgBox("Внимание ! Схемы на равнораспределенную нагрузку продублированы !", MsgBoxStyle.Critical, "Ошибка")
        End If
        ' krt above 1 means more than one triangular block matched in this call; with qt = 0, krt
        ' is exactly 1 and no warning appears.
        If krt > 1 Then
            MsgBox("Внимание ! Схемы на треугольную нагрузку продублированы !", MsgBoxStyle.Critical, "Ошибка")
        End If
        ' A zero in either counter means a nonzero load found no matching scheme. The red message
        ' says this scheme is not provided for calculation under the given loading.
        If krt = 0 Or krr = 0 Then
            Label9.Text = "Данная схема при заданном загружении расчетом не предусмотрена !" : Label9.ForeColor = ColorTranslator.FromOle(&HC0) : Image2.Visible = True : Image1.Visible = False : Timer2.Enabled = True
        Else
            ' Stopping Timer2 undoes the error pattern, since every refusal above starts it.
            Timer2.Enabled = False
            ' FromOle(&H800000) gives dark blue because the blue byte is the highest of the three.
            Label9.ForeColor = ColorTranslator.FromOle(&H800000)
            Label9.Text = "Моменты взяты из таблиц книги Улицкого И.И. 'Железобетонные конструкции'"
            ' Hiding Image2 and showing Image1 is the reverse of what every error message does.
            Image2.Visible = False : Image1.Visible = True
        End If
    End Sub

End Class
End Namespace
