Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace balka
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Adds the moments and edge reactions of a uniformly distributed load qr on a qlx by qly slab
	''' to the Text3 fields. Each block matches one combination of Button1 to Button3 on the four
	''' edges __Tb1_0 to __Tb1_3, checks the side ratio, and interpolates its coefficient tables
	''' linearly in that ratio. It then adds the results to the fields' current values.
	''' </summary>
	Private Sub raspr()
		
		' n holds the bracket width for the unevenly spaced Lx/Ly loops. Each pass sets it to 0.2,
		' 0.3 or 0.5 before the test reads it. The evenly spaced loops divide by a fixed 0.1 or
		' 0.05 and never touch n.
		Dim n As Double
		' i and k are Short. The largest value either reaches is the loop counter 195, well inside
		' that range.
		Dim k As Short
		Dim i As Short
		' v1 is interpolated from ad and always goes into Text3(4). v2 comes from ak and always
		' goes into Text3(5). Both are overwritten in each matched bracket and read only inside
		' it, so a value left by an earlier block never reaches a field.
		Dim v1, v2 As Double
		' v3 is interpolated from the third table a block fills, bk or bd. Depending on the block,
		' it is added to one or two of Text3(0) to Text3(3).
		Dim v3 As Double
		' v4 is used only by blocks that fill both bk and bd. In those blocks it carries the bd
		' value, while v3 carries the bk value.
		Dim v4 As Double
		' ph is the total load qr·qlx·qly, recomputed in every matched bracket.
		Dim ph As Double
		
		
		' And binds tighter than Or, so this reads as two complete four-edge combinations joined
		' by Or. They differ only by swapping __Tb1_1 and __Tb1_3, and both use the same tables.
		If __Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button3.Checked Or __Tb1_0_Button1.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			' Only the lower limit is checked. A ratio above 1.0 matches no bracket, and this
			' block then adds nothing and shows no warning. Double division does not throw: with
			' qlx = 0 the ratio is infinite, passes this check and still matches no bracket. With
			' both sides 0 it is NaN and every comparison fails the same way.
			If (qly / qlx) < 0.3 Then
				' The message states the Ly/Lx >= 0.3 limit for the chosen scheme under
				' distributed load. Every guard that tests qly/qlx reuses the same text.
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				' &HC0 is an OLE colour in BGR order, so FromOle gives red 192, green 0, blue 0.
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				' In the warning state Image2 is shown and Image1 is hidden.
				Image2.Visible = True
				Image1.Visible = False
                ' Timer2 is started and ifix is set to 1 as part of the warning. raspr reads
                ' neither of them again before it leaves.
                Timer2.Enabled = True
                ifix = 1
				' This exit keeps whatever earlier blocks already added to Text3. It skips every
				' later block and the raspr1 call.
				Exit Sub
			End If
			' The coefficient arrays are shared by every block. This block fills indices 0 to 7,
			' for Ly/Lx = 0.3, 0.4 … 1.0, and the loop never reads past index 7. Larger entries
			' left by another block are therefore never used.
			ad(0) = 0.0256
			ad(1) = 0.0415
			ad(2) = 0.0575
			ad(3) = 0.0724
			ad(4) = 0.0848
			ad(5) = 0.0922
			ad(6) = 0.1037
			ad(7) = 0.1108
			' ak supplies v2 for Text3(5), and ad supplies v1 for Text3(4). ak peaks at index 5
			' (Ly/Lx = 0.8) and then falls. Linear interpolation between neighbouring entries
			' follows that turn with no special case.
			ak(0) = 0.0082
			ak(1) = 0.0126
			ak(2) = 0.0161
			ak(3) = 0.0184
			ak(4) = 0.0198
			ak(5) = 0.0207
			ak(6) = 0.0202
			ak(7) = 0.0195
			' k starts at −1 and is raised before each test, so k = i − 3 and bracket [i/10,
			' (i+1)/10) reads entries k and k+1.
			k = -1
			' At Ly/Lx exactly 1 the last bracket's exclusive upper end would reject the ratio.
			' Setting qly1 0.001 below qly pulls the tested ratio just under 1 so [0.9, 1.0)
			' matches.
			If qly / qlx = 1 Then qly1 = qly - 0.001
			' Seven passes, i = 3 to 9, test the brackets from 0.3–0.4 up to 0.9–1.0. The test
			' reads qly1, which raspr writes only when Ly/Lx is exactly 1. For any other ratio it
			' uses whatever qly1 held on entry.
			For i = 3 To 9
				k = k + 1
				' Example: Ly/Lx = 0.45 selects i = 4 and k = 1. Then t = (0.45 − 0.4)/0.1 = 0.5,
				' and v1 = 0.0415 + 0.5·(0.0575 − 0.0415) = 0.0495.
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					' The bracket is chosen from qly1, but the fraction uses qly. So at Ly/Lx = 1
					' the result equals the last table entry, up to rounding.
					v2 = (qly / qlx - i / 10) / 0.1 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					' v1 uses the same fraction as v2. Neither line reads the other's result, so
					' their order does not matter.
					v1 = (qly / qlx - i / 10) / 0.1 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' raspr only adds to Text3 and never clears it. The fields must therefore hold
					' the starting totals before the call, and running raspr twice adds each
					' contribution twice.
					ph = qr * qlx * qly
					' Val reads the field's current text with '.' as the decimal separator and
					' treats a blank as 0. Format "0" writes back a plain integer with no
					' separators, so the next addition reads it in full. Each addition rounds the
					' running total to a whole number. Example: qr = 10, qlx = 6, qly = 2.7 (ratio
					' 0.45, v1 = 0.0495) adds 0.0495·10·36·100000 = 1782000.
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qlx ^ 2 * 100000, "0")
					' Same scaling as Text3(4), with the ak coefficient. Example: at Ly/Lx = 0.45,
					' v2 = 0.0126 + 0.5·(0.0161 − 0.0126) = 0.01435. With qr = 10 and qlx = 6 this
					' adds 0.01435·10·36·100000 = 516600.
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qlx ^ 2 * 100000, "0")
					' The total load is spread over one Lx edge and two Ly edges. Example: qr =
					' 10, qlx = 6, qly = 3 gives ph = 180 and 180/12 = 15, so 15000 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + qly * 2) * 1000, "0")
					' The brackets are disjoint, so within one block krr rises at most once. A
					' ratio that matches no bracket leaves it unchanged.
					krr = krr + 1
				End If
			Next i
		End If
		
		' The two combinations differ only by swapping __Tb1_0 and __Tb1_2, and both use the same
		' tables.
		If __Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button1.Checked Or __Tb1_0_Button3.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			' Only the upper limit is checked. A ratio below 1.0 matches no bracket and adds
			' nothing without a warning. With qly = 0 the ratio is infinite and trips this
			' warning.
			If (qlx / qly) > 2 Then
				' Lx/Ly counterpart of the 0.3 message. It states the Lx/Ly <= 2.0 limit, and
				' every guard that tests qlx/qly reuses it.
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' Four-entry tables at Lx/Ly = 1.0, 1.2, 1.5 and 2.0. The spacing is uneven, which is
			' why the loop carries its own width n.
			ak(0) = 0.1108
			ak(1) = 0.1201
			ak(2) = 0.1264
			ak(3) = 0.1316
			' ak(0) = 0.1108 above and ad(0) = 0.0195 here are the Ly/Lx = 1.0 entries of the
			' first block, ad(7) and ak(7), with their roles exchanged. So at a square slab the
			' two coefficient sets meet.
			ad(0) = 0.0195
			ad(1) = 0.0179
			ad(2) = 0.0142
			ad(3) = 0.0088
			' k becomes 0, 1 and 2 on the three passes, so index 3 is the largest read.
			k = -1
			' At Lx/Ly exactly 2 the exclusive upper end of [1.5, 2.0) would reject the ratio.
			' Adding 0.001 to qly1 pulls the tested ratio just under 2.
			If qlx / qly = 2 Then qly1 = qly + 0.001
			' Brackets are [1.0, 1.2), [1.2, 1.5) and [1.5, 2.0) with widths n = 0.2, 0.3 and 0.5.
			' The upper end (i + n·10)/10 gives 1.2, 1.5 and 2.0, and k = 0, 1, 2 picks table
			' entries k and k+1 as the bracket ends.
			For i = 10 To 15 Step 2
				If i = 10 Then n = 0.2
				If i = 12 Then n = 0.3
				' Setting the counter to 15 makes the third bracket start at 1.5. Next then adds 2
				' and gives 17, which is past the limit, so the loop makes exactly three passes.
				' Changing Step or this jump changes which table entries are read.
				If i = 14 Then i = 15 : n = 0.5
				' k is raised after the counter jump on the third pass, so that pass still reads
				' entries 2 and 3. The test below reads qly1, which raspr writes only when Lx/Ly
				' is exactly 2. For other ratios it uses whatever qly1 held on entry.
				k = k + 1
				' Example: Lx/Ly = 1.35 falls in the i = 12 bracket, where t = (1.35 − 1.2)/0.3 =
				' 0.5. Then v2 = 0.1201 + 0.5·(0.1264 − 0.1201) = 0.12325.
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + n * 10) / 10 Then
					' The fraction is divided by this bracket's own width n. That makes it run
					' from 0 at the bracket's start to 1 at its end, whatever the spacing.
					v2 = (qlx / qly - i / 10) / n * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 10) / n * ((ad(k + 1)) - (ad(k))) + (ad(k))
					ph = qr * qlx * qly
					' In this block the coefficients scale with qly squared, not qlx squared as in
					' the Ly/Lx blocks.
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qly ^ 2 * 100000, "0")
					' Example: at Lx/Ly = 1.35, v2 = 0.12325. With qr = 10, qly = 4 and qlx = 5.4
					' this adds 0.12325·10·16·100000 = 1972000.
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qly ^ 2 * 100000, "0")
					' The total load is spread over two Lx edges and one Ly edge. Example: qr =
					' 10, qlx = 6, qly = 4 gives ph = 240 and 240/16 = 15, so 15000 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly) * 1000, "0")
					' As in the first block, krr rises at most once here, because the three
					' brackets do not overlap.
					krr = krr + 1
				End If
			Next i
		End If
		
		' From here on, each block with a Button2 edge pairs that edge with a fixed field. Button2
		' on __Tb1_0 adds to Text3(0), on __Tb1_2 to Text3(1), on __Tb1_1 to Text3(2) and on
		' __Tb1_3 to Text3(3). Text3(4), Text3(5) and Text3(7) are added in every matched bracket.
		If __Tb1_0_Button1.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked Then
			' Same lower-limit-only guard as the first block. Ratios above 1.0 pass it but match
			' no bracket.
			If (qly / qlx) < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' The first four ak entries are zero, so for Ly/Lx below 0.6 v2 is 0. Text3(5) is then
			' only rewritten with its own rounded value.
			ak(0) = 0
			ak(1) = 0
			ak(2) = 0
			ak(3) = 0
			ak(4) = 0.0053
			ak(5) = 0.009
			ak(6) = 0.012
			ak(7) = 0.0144
			ad(0) = 0.0056
			ad(1) = 0.0153
			ad(2) = 0.0288
			ad(3) = 0.0436
			ad(4) = 0.0594
			ad(5) = 0.0736
			ad(6) = 0.0858
			ad(7) = 0.0955
			' bk falls steadily from 0.4308 to 0.1182 across the range and feeds v3. Unlike ad and
			' ak, it is scaled by qly squared further down.
			bk(0) = 0.4308
			bk(1) = 0.3687
			bk(2) = 0.3091
			bk(3) = 0.2513
			bk(4) = 0.2066
			bk(5) = 0.1702
			bk(6) = 0.1416
			bk(7) = 0.1182
			k = -1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			' Same walk as the first block: k = i − 3 over brackets 0.3 to 1.0.
			For i = 3 To 9
				k = k + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					v2 = (qly / qlx - i / 10) / 0.1 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qly / qlx - i / 10) / 0.1 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Ly/Lx = 0.65 selects i = 6 and k = 3 with fraction 0.5. Then v3 =
					' 0.2513 + 0.5·(0.2066 − 0.2513) = 0.22895, and v2 = 0 + 0.5·0.0053 = 0.00265.
					v3 = (qly / qlx - i / 10) / 0.1 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qlx ^ 2 * 100000, "0")
					' The bk moment is scaled by qly squared, while ad and ak use qlx squared.
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					' Uses the same qlx + 2·qly divisor as the first block.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + qly * 2) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		
		' Mirror of the block above with __Tb1_1 and __Tb1_3 swapped. It fills identical tables,
		' but the bk moment goes to Text3(2) instead of Text3(3).
		If __Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button3.Checked Then
			If (qly / qlx) < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0
			ak(1) = 0
			ak(2) = 0
			ak(3) = 0
			ak(4) = 0.0053
			ak(5) = 0.009
			ak(6) = 0.012
			ak(7) = 0.0144
			ad(0) = 0.0056
			ad(1) = 0.0153
			ad(2) = 0.0288
			ad(3) = 0.0436
			ad(4) = 0.0594
			ad(5) = 0.0736
			ad(6) = 0.0858
			ad(7) = 0.0955
			bk(0) = 0.4308
			bk(1) = 0.3687
			bk(2) = 0.3091
			bk(3) = 0.2513
			bk(4) = 0.2066
			bk(5) = 0.1702
			bk(6) = 0.1416
			bk(7) = 0.1182
			k = -1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				k = k + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					v2 = (qly / qlx - i / 10) / 0.1 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qly / qlx - i / 10) / 0.1 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qly / qlx - i / 10) / 0.1 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qlx ^ 2 * 100000, "0")
					' Example: at Ly/Lx = 0.65, v3 = 0.22895. With qr = 10 and qly = 4 this adds
					' 0.22895·10·16·100000 = 3663200.
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + qly * 2) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Button2 on __Tb1_0 and Button3 on __Tb1_2 select this Lx/Ly block. Its bd moment goes to
		' Text3(0) and is scaled by qlx squared, while ad and ak use qly squared.
		If __Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' At Lx/Ly = 1.0, ak(0) = 0.0955 and ad(0) = 0.0144 equal ad(7) and ak(7) of the Ly/Lx
			' tables in the __Tb1_3_Button2 and __Tb1_1_Button2 blocks, exchanged. bd(0) = 0.1182
			' equals their bk(7).
			ak(0) = 0.0955
			ak(1) = 0.1098
			ak(2) = 0.1229
			ak(3) = 0.1308
			ad(0) = 0.0144
			ad(1) = 0.0171
			ad(2) = 0.0164
			ad(3) = 0.0119
			bd(0) = 0.1182
			bd(1) = 0.0845
			bd(2) = 0.0548
			bd(3) = 0.0312
			k = -1
			' The nudge fires only at exactly 2, which the guard above lets through. Any ratio
			' between 1.0 and 2.0 keeps its bracket without it.
			If qlx / qly = 2 Then qly1 = qly + 0.001
			' Same three-pass walk over 1.0, 1.2, 1.5 and 2.0 as the block above. The counter jump
			' to 15 is what ends it.
			For i = 10 To 15 Step 2
				If i = 10 Then n = 0.2
				If i = 12 Then n = 0.3
				If i = 14 Then i = 15 : n = 0.5
				k = k + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + n * 10) / 10 Then
					v2 = (qlx / qly - i / 10) / n * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 10) / n * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.1 falls in the i = 10 bracket with n = 0.2 and fraction
					' 0.5. Then v3 = 0.1182 + 0.5·(0.0845 − 0.1182) = 0.10135.
					v3 = (qlx / qly - i / 10) / n * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qly ^ 2 * 100000, "0")
					' Example: with v3 = 0.10135, qr = 10 and qlx = 6 this adds
					' 0.10135·10·36·100000 = 3648600.
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v3 * (qr) * qlx ^ 2 * 100000, "0")
					' Same 2·qlx + qly divisor as the earlier Lx/Ly block.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Mirror of the block above with __Tb1_0 and __Tb1_2 swapped. It uses the same tables, but
		' the bd moment goes to Text3(1).
		If __Tb1_0_Button3.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0955
			ak(1) = 0.1098
			ak(2) = 0.1229
			ak(3) = 0.1308
			ad(0) = 0.0144
			ad(1) = 0.0171
			ad(2) = 0.0164
			ad(3) = 0.0119
			bd(0) = 0.1182
			bd(1) = 0.0845
			bd(2) = 0.0548
			bd(3) = 0.0312
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then n = 0.2
				If i = 12 Then n = 0.3
				If i = 14 Then i = 15 : n = 0.5
				k = k + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + n * 10) / 10 Then
					v2 = (qlx / qly - i / 10) / n * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 10) / n * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 10) / n * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v3 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		
		' The two combinations differ only by swapping __Tb1_1 and __Tb1_3.
		If __Tb1_0_Button2.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked Or __Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button3.Checked Then
			' Same guard as the other Ly/Lx blocks. Button2 sits on both __Tb1_0 and __Tb1_2 here,
			' so one bd value feeds both Text3(0) and Text3(1) below.
			If (qly / qlx) < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0077
			ak(1) = 0.009
			ak(2) = 0.0098
			ak(3) = 0.0104
			ak(4) = 0.0103
			ak(5) = 0.0096
			ak(6) = 0.0086
			ak(7) = 0.0073
			ad(0) = 0.023
			ad(1) = 0.0307
			ad(2) = 0.0361
			ad(3) = 0.0403
			ad(4) = 0.0426
			ad(5) = 0.0438
			ad(6) = 0.0442
			ad(7) = 0.0445
			' From index 3 on (Ly/Lx = 0.6), bd stays between 0.0848 and 0.0854. For larger ratios
			' v3 therefore changes very little.
			bd(0) = 0.0693
			bd(1) = 0.0782
			bd(2) = 0.0846
			bd(3) = 0.0852
			bd(4) = 0.0854
			bd(5) = 0.0853
			bd(6) = 0.085
			bd(7) = 0.0848
			k = -1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				k = k + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					v2 = (qly / qlx - i / 10) / 0.1 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qly / qlx - i / 10) / 0.1 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Ly/Lx = 0.35 selects i = 3 and k = 0 with fraction 0.5. Then v3 =
					' 0.0693 + 0.5·(0.0782 − 0.0693) = 0.07375. With qr = 10, qlx = 4 and qly =
					' 1.4, Text3(1) and Text3(0) each grow by 0.07375·10·1.96·100000 = 144550.
					v3 = (qly / qlx - i / 10) / 0.1 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					' Text3(1) and Text3(0) take the same bd value, so both grow by identical
					' amounts.
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					' Same qlx + 2·qly divisor as the other Ly/Lx blocks.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + qly * 2) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' The two combinations differ only by swapping __Tb1_0 and __Tb1_2.
		If __Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button2.Checked Or __Tb1_0_Button3.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked Then
			' Button2 on both __Tb1_1 and __Tb1_3, so the bk value below is added to both Text3(2)
			' and Text3(3).
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' ak(0), ad(0) and bk(0) equal the Ly/Lx = 1.0 entries ad(7), ak(7) and bd(7) of the
			' block above, with ak and ad exchanged.
			ak(0) = 0.0445
			ak(1) = 0.0447
			ak(2) = 0.0449
			ak(3) = 0.045
			ad(0) = 0.0073
			ad(1) = 0.0055
			ad(2) = 0.0033
			ad(3) = 0.0011
			bk(0) = 0.0848
			bk(1) = 0.0846
			bk(2) = 0.0845
			bk(3) = 0.0845
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then n = 0.2
				If i = 12 Then n = 0.3
				If i = 14 Then i = 15 : n = 0.5
				k = k + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + n * 10) / 10 Then
					v2 = (qlx / qly - i / 10) / n * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 10) / n * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.1 gives fraction 0.5 in the first bracket. Then v3 =
					' 0.0848 + 0.5·(0.0846 − 0.0848) = 0.0847, and v2 = 0.0445 + 0.5·0.0002 =
					' 0.0446.
					v3 = (qlx / qly - i / 10) / n * ((bk(k + 1)) - (bk(k))) + (bk(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qly ^ 2 * 100000, "0")
					' bk here is scaled by qlx squared, while v1 and v2 use qly squared.
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (qr) * qlx ^ 2 * 100000, "0")
					' Text3(2) and Text3(3) both take the bk value.
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (qr) * qlx ^ 2 * 100000, "0")
					' Same 2·qlx + qly divisor as the other four-entry Lx/Ly blocks.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Three Button2 edges, __Tb1_0, __Tb1_2 and __Tb1_3. bk goes to Text3(3), and the bd value
		' v4 goes to both Text3(0) and Text3(1).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button2.Checked Then
			If (qly / qlx) < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' ak(0) and ak(1) are zero, so v2 is 0 throughout the 0.3–0.4 bracket. Just above 0.4,
			' ak(2) = 0.0015 makes it nonzero.
			ak(0) = 0
			ak(1) = 0
			ak(2) = 0.0015
			ak(3) = 0.0044
			ak(4) = 0.0062
			ak(5) = 0.0076
			ak(6) = 0.0087
			ak(7) = 0.0084
			ad(0) = 0.0078
			ad(1) = 0.0173
			ad(2) = 0.0268
			ad(3) = 0.0333
			ad(4) = 0.0384
			ad(5) = 0.0418
			ad(6) = 0.0426
			ad(7) = 0.0435
			bk(0) = 0.3833
			bk(1) = 0.2783
			bk(2) = 0.2004
			bk(3) = 0.1476
			bk(4) = 0.1106
			bk(5) = 0.0865
			bk(6) = 0.0691
			bk(7) = 0.0559
			bd(0) = 0.0333
			bd(1) = 0.0545
			bd(2) = 0.0709
			bd(3) = 0.0798
			bd(4) = 0.0837
			bd(5) = 0.0848
			bd(6) = 0.085
			bd(7) = 0.0851
			k = -1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				k = k + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					v2 = (qly / qlx - i / 10) / 0.1 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qly / qlx - i / 10) / 0.1 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qly / qlx - i / 10) / 0.1 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					' Example: Ly/Lx = 0.55 selects i = 5 and k = 2 with fraction 0.5. Then v4 =
					' 0.0709 + 0.5·(0.0798 − 0.0709) = 0.07535, and v3 = 0.2004 + 0.5·(0.1476 −
					' 0.2004) = 0.174.
					v4 = (qly / qlx - i / 10) / 0.1 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					' Both the bk and bd moments scale with qly squared here. Example: v4 =
					' 0.07535 with qr = 10 and qly = 2.2 adds 0.07535·10·4.84·100000 = 364694.
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v4 * (qr) * qly ^ 2 * 100000, "0")
					' Text3(1) and Text3(0) both take the bd value v4.
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v4 * (qr) * qly ^ 2 * 100000, "0")
					' Same qlx + 2·qly divisor as the other Ly/Lx blocks.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + qly * 2) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Same tables as the block above, with Button2 on __Tb1_0, __Tb1_1 and __Tb1_2. bk
		' therefore goes to Text3(2) instead of Text3(3), and v4 still feeds Text3(0) and
		' Text3(1).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button3.Checked Then
			If (qly / qlx) < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0
			ak(1) = 0
			ak(2) = 0.0015
			ak(3) = 0.0044
			ak(4) = 0.0062
			ak(5) = 0.0076
			ak(6) = 0.0087
			ak(7) = 0.0084
			ad(0) = 0.0078
			ad(1) = 0.0173
			ad(2) = 0.0268
			ad(3) = 0.0333
			ad(4) = 0.0384
			ad(5) = 0.0418
			ad(6) = 0.0426
			ad(7) = 0.0435
			bk(0) = 0.3833
			bk(1) = 0.2783
			bk(2) = 0.2004
			bk(3) = 0.1476
			bk(4) = 0.1106
			bk(5) = 0.0865
			bk(6) = 0.0691
			bk(7) = 0.0559
			bd(0) = 0.0333
			bd(1) = 0.0545
			bd(2) = 0.0709
			bd(3) = 0.0798
			bd(4) = 0.0837
			bd(5) = 0.0848
			bd(6) = 0.085
			bd(7) = 0.0851
			k = -1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				k = k + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					v2 = (qly / qlx - i / 10) / 0.1 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qly / qlx - i / 10) / 0.1 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qly / qlx - i / 10) / 0.1 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					v4 = (qly / qlx - i / 10) / 0.1 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v4 * (qr) * qly ^ 2 * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v4 * (qr) * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + qly * 2) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Lx/Ly block with Button2 on __Tb1_0, __Tb1_1 and __Tb1_3. bk feeds Text3(2) and
		' Text3(3), and bd feeds Text3(0).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button2.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' At Lx/Ly = 1.0 these entries continue the Ly/Lx tables of the two blocks above from
			' their last index. ak(0) and ad(0) are ad(7) and ak(7) there, bk(0) = 0.0851 is bd(7)
			' and bd(0) = 0.0559 is bk(7).
			ak(0) = 0.0435
			ak(1) = 0.0443
			ak(2) = 0.0449
			ak(3) = 0.045
			ad(0) = 0.0084
			ad(1) = 0.0077
			ad(2) = 0.0052
			ad(3) = 0.0025
			bk(0) = 0.0851
			bk(1) = 0.0848
			bk(2) = 0.0846
			bk(3) = 0.0845
			bd(0) = 0.0559
			bd(1) = 0.0387
			bd(2) = 0.0248
			bd(3) = 0.0139
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then n = 0.2
				If i = 12 Then n = 0.3
				If i = 14 Then i = 15 : n = 0.5
				k = k + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + n * 10) / 10 Then
					v2 = (qlx / qly - i / 10) / n * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 10) / n * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 10) / n * ((bk(k + 1)) - (bk(k))) + (bk(k))
					' Example: Lx/Ly = 1.35 falls in the i = 12 bracket with n = 0.3, k = 1 and
					' fraction 0.5. Then v4 = 0.0387 + 0.5·(0.0248 − 0.0387) = 0.03175.
					v4 = (qlx / qly - i / 10) / n * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qly ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					' Text3(2) and Text3(3) both take the bk value v3.
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					' Only the bd moment uses qlx squared, while the other moments scale with qly
					' squared. Example: v4 = 0.03175 with qr = 10 and qlx = 5.4 adds
					' 0.03175·10·29.16·100000 = 925830.
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v4 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Same tables as the block above, with Button2 on __Tb1_1, __Tb1_2 and __Tb1_3. bd
		' therefore goes to Text3(1) in place of Text3(0).
		If __Tb1_0_Button3.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button2.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0435
			ak(1) = 0.0443
			ak(2) = 0.0449
			ak(3) = 0.045
			ad(0) = 0.0084
			ad(1) = 0.0077
			ad(2) = 0.0052
			ad(3) = 0.0025
			bk(0) = 0.0851
			bk(1) = 0.0848
			bk(2) = 0.0846
			bk(3) = 0.0845
			bd(0) = 0.0559
			bd(1) = 0.0387
			bd(2) = 0.0248
			bd(3) = 0.0139
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then n = 0.2
				If i = 12 Then n = 0.3
				If i = 14 Then i = 15 : n = 0.5
				k = k + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + n * 10) / 10 Then
					v2 = (qlx / qly - i / 10) / n * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 10) / n * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 10) / n * ((bk(k + 1)) - (bk(k))) + (bk(k))
					v4 = (qlx / qly - i / 10) / n * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (qr) * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (qr) * qly ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (qr) * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v4 * (qr) * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' All four edges on Button1. This is the first block using the 21-point tables and
		' total-load scaling.
		If __Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			' Each guard from this block on tests only Lx/Ly > 2. A ratio below 1.0 passes it and
			' matches none of the twenty brackets.
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' Tables from here on have 21 entries, for Lx/Ly = 1.00 to 2.00 in steps of 0.05, so
			' ak, ad, bk and bd must hold indices 0 to 20.
			ak(0) = 0.0365
			ak(1) = 0.0384
			ak(2) = 0.0399
			ak(3) = 0.0414
			ak(4) = 0.0428
			ak(5) = 0.044
			ak(6) = 0.0452
			ak(7) = 0.0461
			ak(8) = 0.0469
			ak(9) = 0.0475
			ak(10) = 0.048
			ak(11) = 0.0484
			ak(12) = 0.0485
			ak(13) = 0.0486
			ak(14) = 0.0488

			ak(15) = 0.0486
			ak(16) = 0.0485
			ak(17) = 0.0484
			ak(18) = 0.048
			ak(19) = 0.0476
			ak(20) = 0.0473

			ad(0) = 0.0365
			ad(1) = 0.0341
			ad(2) = 0.033
			ad(3) = 0.0314
			ad(4) = 0.0298
			ad(5) = 0.0282
			ad(6) = 0.0268
			ad(7) = 0.0253
			ad(8) = 0.024
			ad(9) = 0.0225
			ad(10) = 0.0214
			ad(11) = 0.0201
			ad(12) = 0.0189
			ad(13) = 0.0179
			ad(14) = 0.0169
			ad(15) = 0.0158
			ad(16) = 0.0148
			ad(17) = 0.014
			ad(18) = 0.0133
			ad(19) = 0.0125
			ad(20) = 0.0118
			' k = (i − 100)/5, so bracket [i/100, (i+5)/100) reads entries k and k+1, and the last
			' bracket, [1.95, 2.00), reads index 20.
			k = -1
			' The exact-2 nudge is needed again because the last bracket, [1.95, 2.00), excludes
			' 2.00.
			If qlx / qly = 2 Then qly1 = qly + 0.001
			' Twenty passes, i = 100, 105 … 195. k runs from 0 to 19, so the largest index read,
			' k+1, is 20.
			For i = 100 To 195 Step 5
				k = k + 1
				' Example: Lx/Ly = 1.32 falls in i = 130 with k = 6 and t = (1.32 − 1.30)/0.05 =
				' 0.4. Then v1 = 0.0268 + 0.4·(0.0253 − 0.0268) = 0.0262.
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					' The fraction is divided by the fixed step 0.05. At Lx/Ly = 1.32 it is 0.4,
					' and v2 = 0.0452 + 0.4·(0.0461 − 0.0452) = 0.04556.
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					ph = qr * qlx * qly
					' From this block on, coefficients multiply the total load ph = qr·qlx·qly
					' instead of qr times a side squared. Example: qr = 10, qlx = 6.6, qly = 5
					' gives ph = 330, and with v1 = 0.0262 the field grows by 864600.
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					' Example: v2 = 0.04556 with ph = 330 adds 0.04556·330·100000 = 1503480.
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					' The total load is spread over the full perimeter. Example: qr = 10, qlx = 6,
					' qly = 4 gives 240/20 = 12, so 12000 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx * 2 + qly * 2) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Button2 on __Tb1_1 selects a three-table block. bk goes to Text3(2), and the reaction
		' uses a divisor weighted by 5/3.
		If __Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0334
			ak(1) = 0.0343
			ak(2) = 0.0349
			ak(3) = 0.0353
			ak(4) = 0.0357
			ak(5) = 0.0359
			ak(6) = 0.0359
			ak(7) = 0.0358
			ak(8) = 0.0357
			ak(9) = 0.0353
			ak(10) = 0.035
			ak(11) = 0.0346
			ak(12) = 0.0341
			ak(13) = 0.0338
			ak(14) = 0.0333
			ak(15) = 0.0329
			ak(16) = 0.0326
			ak(17) = 0.0321
			ak(18) = 0.0316
			ak(19) = 0.031
			ak(20) = 0.0303
			' ad(0) = 0.0273 and ak(0) = 0.0334 differ here. In the all-Button1 block both start
			' at 0.0365.
			ad(0) = 0.0273

			ad(1) = 0.0252
			ad(2) = 0.0231
			ad(3) = 0.0213
			ad(4) = 0.0196
			ad(5) = 0.0179
			ad(6) = 0.0165
			ad(7) = 0.0152
			ad(8) = 0.014
			ad(9) = 0.0128
			ad(10) = 0.0119
			ad(11) = 0.0109
			ad(12) = 0.0101
			ad(13) = 0.0093
			ad(14) = 0.0086
			ad(15) = 0.008
			ad(16) = 0.0075
			ad(17) = 0.0069
			ad(18) = 0.0064
			ad(19) = 0.006
			ad(20) = 0.0056
			' bk peaks at index 1 (Lx/Ly = 1.05) and then falls. The interpolation follows it
			' bracket by bracket.
			bk(0) = 0.0892
			bk(1) = 0.0895
			bk(2) = 0.0892
			bk(3) = 0.0885
			bk(4) = 0.0872
			bk(5) = 0.0869
			bk(6) = 0.0843
			bk(7) = 0.0827
			bk(8) = 0.0808
			bk(9) = 0.079
			bk(10) = 0.0772
			bk(11) = 0.0754
			bk(12) = 0.0735
			bk(13) = 0.0718
			bk(14) = 0.0701
			bk(15) = 0.0685
			bk(16) = 0.0668
			bk(17) = 0.0653
			bk(18) = 0.0638
			bk(19) = 0.0624
			bk(20) = 0.061
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.52 selects i = 150 and k = 10 with fraction 0.4. Then v3
					' = 0.0772 + 0.4·(0.0754 − 0.0772) = 0.07648.
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					' Example: v3 = 0.07648 with qr = 10, qlx = 7.6 and qly = 5 gives ph = 380 and
					' adds 0.07648·380·100000 = 2906240.
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (ph) * 100000, "0")
					' The total load times 5/3 is divided by qlx + 5·qlx/3 + 2·qly. Example: qr =
					' 10, qlx = 6, qly = 4 gives 240/24·5/3 = 16.667, so 16667 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + 5 * qlx / 3 + 2 * qly) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Mirror of the block above with Button2 on __Tb1_3 instead of __Tb1_1. The tables and
		' reaction formula are identical, but bk goes to Text3(3).
		If __Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0334
			ak(1) = 0.0343
			ak(2) = 0.0349
			ak(3) = 0.0353
			ak(4) = 0.0357
			ak(5) = 0.0359
			ak(6) = 0.0359
			ak(7) = 0.0358
			ak(8) = 0.0357
			ak(9) = 0.0353
			ak(10) = 0.035
			ak(11) = 0.0346
			ak(12) = 0.0341
			ak(13) = 0.0338
			ak(14) = 0.0333
			ak(15) = 0.0329
			ak(16) = 0.0326
			ak(17) = 0.0321
			ak(18) = 0.0316
			ak(19) = 0.031
			ak(20) = 0.0303
			ad(0) = 0.0273
			
			ad(1) = 0.0252
			ad(2) = 0.0231
			ad(3) = 0.0213
			ad(4) = 0.0196
			ad(5) = 0.0179
			ad(6) = 0.0165
			ad(7) = 0.0152
			ad(8) = 0.014
			ad(9) = 0.0128
			ad(10) = 0.0119
			ad(11) = 0.0109
			ad(12) = 0.0101
			ad(13) = 0.0093
			ad(14) = 0.0086
			ad(15) = 0.008
			ad(16) = 0.0075
			ad(17) = 0.0069
			ad(18) = 0.0064
			ad(19) = 0.006
			ad(20) = 0.0056
			bk(0) = 0.0892
			bk(1) = 0.0895
			bk(2) = 0.0892
			bk(3) = 0.0885
			bk(4) = 0.0872
			bk(5) = 0.0869
			bk(6) = 0.0843
			bk(7) = 0.0827
			bk(8) = 0.0808
			bk(9) = 0.079
			bk(10) = 0.0772
			bk(11) = 0.0754
			bk(12) = 0.0735
			bk(13) = 0.0718
			bk(14) = 0.0701
			bk(15) = 0.0685
			bk(16) = 0.0668
			bk(17) = 0.0653
			bk(18) = 0.0638
			bk(19) = 0.0624
			bk(20) = 0.061
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (ph) * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qlx + 5 * qlx / 3 + 2 * qly) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Button2 on __Tb1_0. At index 0, ak and ad hold the starting values of the two blocks
		' above exchanged (0.0273 and 0.0334). The third table is bd, which is added to Text3(0).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0273
			ak(1) = 0.0293
			ak(2) = 0.0313
			ak(3) = 0.0332
			ak(4) = 0.0348
			ak(5) = 0.0363
			ak(6) = 0.0378
			ak(7) = 0.0391
			ak(8) = 0.0401
			ak(9) = 0.0411
			ak(10) = 0.042
			ak(11) = 0.0427
			ak(12) = 0.0433
			ak(13) = 0.0437
			ak(14) = 0.0441
			ak(15) = 0.0443
			ak(16) = 0.0444
			ak(17) = 0.0445
			ak(18) = 0.0445
			ak(19) = 0.0444
			ak(20) = 0.0443
			ad(0) = 0.0334
			ad(1) = 0.0325
			ad(2) = 0.0313
			
			ad(3) = 0.0302
			ad(4) = 0.0292
			ad(5) = 0.028
			ad(6) = 0.0269
			ad(7) = 0.0258
			ad(8) = 0.0248
			ad(9) = 0.0237
			ad(10) = 0.0228
			ad(11) = 0.0219
			ad(12) = 0.0208
			ad(13) = 0.0198
			ad(14) = 0.019
			ad(15) = 0.0181
			ad(16) = 0.0172
			ad(17) = 0.0165
			ad(18) = 0.0157
			ad(19) = 0.0149
			ad(20) = 0.0142
			bd(0) = 0.0893
			bd(1) = 0.0883
			bd(2) = 0.0867
			bd(3) = 0.0844
			bd(4) = 0.082
			bd(5) = 0.0791
			bd(6) = 0.076
			bd(7) = 0.0726
			bd(8) = 0.0688
			bd(9) = 0.0654
			bd(10) = 0.062
			bd(11) = 0.0585
			bd(12) = 0.0553
			bd(13) = 0.0519
			bd(14) = 0.0489
			bd(15) = 0.046
			bd(16) = 0.0432
			bd(17) = 0.0407
			bd(18) = 0.0382
			bd(19) = 0.0359
			bd(20) = 0.0338
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.23 selects i = 120 and k = 4 with fraction 0.6. Then v3 =
					' 0.082 + 0.6·(0.0791 − 0.082) = 0.08026. With qlx = 4.92, qly = 4 and qr =
					' 10, ph = 196.8 and Text3(0) grows by 1579517.
					v3 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v3 * (ph) * 100000, "0")
					' Same form as the __Tb1_1_Button2 block with qlx and qly swapped. Example: qr
					' = 10, qlx = 6, qly = 4 gives 240/22.667·5/3 = 17.647, so 17647 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + 5 * qly / 3 + 2 * qlx) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Same tables and reaction formula as the block above. With Button3 on __Tb1_0 the bd
		' moment goes to Text3(1).
		If __Tb1_0_Button3.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0273
			ak(1) = 0.0293
			ak(2) = 0.0313
			ak(3) = 0.0332
			ak(4) = 0.0348
			ak(5) = 0.0363
			ak(6) = 0.0378
			ak(7) = 0.0391
			ak(8) = 0.0401
			ak(9) = 0.0411
			ak(10) = 0.042
			ak(11) = 0.0427
			ak(12) = 0.0433
			ak(13) = 0.0437
			ak(14) = 0.0441
			ak(15) = 0.0443
			ak(16) = 0.0444
			ak(17) = 0.0445
			ak(18) = 0.0445
			ak(19) = 0.0444
			ak(20) = 0.0443
			ad(0) = 0.0334
			ad(1) = 0.0325
			ad(2) = 0.0313
			
			ad(3) = 0.0302
			ad(4) = 0.0292
			ad(5) = 0.028
			ad(6) = 0.0269
			ad(7) = 0.0258
			ad(8) = 0.0248
			ad(9) = 0.0237
			ad(10) = 0.0228
			ad(11) = 0.0219
			ad(12) = 0.0208
			ad(13) = 0.0198
			ad(14) = 0.019
			ad(15) = 0.0181
			ad(16) = 0.0172
			ad(17) = 0.0165
			ad(18) = 0.0157
			ad(19) = 0.0149
			ad(20) = 0.0142
			bd(0) = 0.0893
			bd(1) = 0.0883
			bd(2) = 0.0867
			bd(3) = 0.0844
			bd(4) = 0.082
			bd(5) = 0.0791
			bd(6) = 0.076
			bd(7) = 0.0726
			bd(8) = 0.0688
			bd(9) = 0.0654
			bd(10) = 0.062
			bd(11) = 0.0585
			bd(12) = 0.0553
			bd(13) = 0.0519
			bd(14) = 0.0489
			bd(15) = 0.046
			bd(16) = 0.0432
			bd(17) = 0.0407
			bd(18) = 0.0382
			bd(19) = 0.0359
			bd(20) = 0.0338
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v3 * (ph) * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + 5 * qly / 3 + 2 * qlx) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Button2 on __Tb1_2. The tables and reaction formula are the same as in the two blocks
		' above, and the bd moment again goes to Text3(1).
		If __Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			ak(0) = 0.0273
			ak(1) = 0.0293
			ak(2) = 0.0313
			ak(3) = 0.0332
			ak(4) = 0.0348
			ak(5) = 0.0363
			ak(6) = 0.0378
			ak(7) = 0.0391
			ak(8) = 0.0401
			ak(9) = 0.0411
			ak(10) = 0.042
			ak(11) = 0.0427
			ak(12) = 0.0433
			ak(13) = 0.0437
			ak(14) = 0.0441
			ak(15) = 0.0443
			ak(16) = 0.0444
			ak(17) = 0.0445
			ak(18) = 0.0445
			ak(19) = 0.0444
			ak(20) = 0.0443
			ad(0) = 0.0334
			ad(1) = 0.0325
			ad(2) = 0.0313
			
			ad(3) = 0.0302
			ad(4) = 0.0292
			ad(5) = 0.028
			ad(6) = 0.0269
			ad(7) = 0.0258
			ad(8) = 0.0248
			ad(9) = 0.0237
			ad(10) = 0.0228
			ad(11) = 0.0219
			ad(12) = 0.0208
			ad(13) = 0.0198
			ad(14) = 0.019
			ad(15) = 0.0181
			ad(16) = 0.0172
			ad(17) = 0.0165
			ad(18) = 0.0157
			ad(19) = 0.0149
			ad(20) = 0.0142
			bd(0) = 0.0893
			bd(1) = 0.0883
			bd(2) = 0.0867
			bd(3) = 0.0844
			bd(4) = 0.082
			bd(5) = 0.0791
			bd(6) = 0.076
			bd(7) = 0.0726
			bd(8) = 0.0688
			bd(9) = 0.0654
			bd(10) = 0.062
			bd(11) = 0.0585
			bd(12) = 0.0553
			bd(13) = 0.0519
			bd(14) = 0.0489
			bd(15) = 0.046
			bd(16) = 0.0432
			bd(17) = 0.0407
			bd(18) = 0.0382
			bd(19) = 0.0359
			bd(20) = 0.0338
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v3 * (ph) * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + 5 * qly / 3 + 2 * qlx) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		
		' Button2 on __Tb1_1 and __Tb1_3, so one bk value feeds both Text3(2) and Text3(3).
		If __Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' ak starts flat at 0.0267 for indices 0 and 1, so in the first bracket v2 stays
			' 0.0267 whatever the fraction.
			ak(0) = 0.0267
			ak(1) = 0.0267

			ak(2) = 0.0266
			ak(3) = 0.0264
			ak(4) = 0.0261
			ak(5) = 0.0257
			ak(6) = 0.0254
			ak(7) = 0.025

			ak(8) = 0.0245
			ak(9) = 0.024
			ak(10) = 0.0235
			ak(11) = 0.023
			ak(12) = 0.0226
			ak(13) = 0.0221

			ak(14) = 0.0217

			ak(15) = 0.0212
			ak(16) = 0.0208
			ak(17) = 0.0204
			ak(18) = 0.0199
			ak(19) = 0.0196

			ak(20) = 0.0193
			ad(0) = 0.018
			ad(1) = 0.0161
			ad(2) = 0.0146
			ad(3) = 0.0131
			ad(4) = 0.0118
			ad(5) = 0.0106
			ad(6) = 0.0097
			ad(7) = 0.0088
			ad(8) = 0.008
			ad(9) = 0.0072
			ad(10) = 0.0066
			ad(11) = 0.006
			ad(12) = 0.0056
			ad(13) = 0.0051
			ad(14) = 0.0047
			ad(15) = 0.0043
			ad(16) = 0.004
			ad(17) = 0.0037
			ad(18) = 0.0034
			ad(19) = 0.0032
			ad(20) = 0.003
			bk(0) = 0.0694
			bk(1) = 0.068
			bk(2) = 0.0667
			bk(3) = 0.065
			bk(4) = 0.0633
			bk(5) = 0.0616
			bk(6) = 0.0599
			bk(7) = 0.0582
			bk(8) = 0.0565
			bk(9) = 0.055
			bk(10) = 0.0534
			bk(11) = 0.0519
			bk(12) = 0.0506
			bk(13) = 0.0493
			bk(14) = 0.0476
			bk(15) = 0.0466
			bk(16) = 0.0454
			bk(17) = 0.0443
			bk(18) = 0.0432
			bk(19) = 0.0422
			bk(20) = 0.0412
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.12 selects i = 110 and k = 2 with fraction 0.4. Then v3 =
					' 0.0667 + 0.4·(0.065 − 0.0667) = 0.06602, which is added to both Text3(2) and
					' Text3(3).
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (ph) * 100000, "0")
					' Text3(2) and Text3(3) both take the bk value v3.
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (ph) * 100000, "0")
					' The total load is divided by 2·qlx + 6·qly/5. Example: qr = 10, qlx = 6, qly
					' = 4 gives 240/16.8 = 14.286, so 14286 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (2 * qlx + 6 * qly / 5) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Button2 on __Tb1_0 and __Tb1_2, so one bd value feeds both Text3(0) and Text3(1).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' At Lx/Ly = 1.0, ak(0) = 0.018 and ad(0) = 0.0267 are ad(0) and ak(0) of the block
			' above exchanged, and bd(0) = 0.0694 equals its bk(0).
			ak(0) = 0.018
			ak(1) = 0.0199
			ak(2) = 0.0218
			ak(3) = 0.0236
			ak(4) = 0.0254
			ak(5) = 0.0271
			ak(6) = 0.0287
			ak(7) = 0.0302
			ak(8) = 0.0316
			ak(9) = 0.0329
			ak(10) = 0.0341
			ak(11) = 0.0352
			ak(12) = 0.0362
			ak(13) = 0.0369
			ak(14) = 0.0376
			ak(15) = 0.0383
			ak(16) = 0.0388

			ak(17) = 0.0393
			ak(18) = 0.0396
			ak(19) = 0.0398
			ak(20) = 0.04
			ad(0) = 0.0267
			ad(1) = 0.0265
			ad(2) = 0.0262
			ad(3) = 0.0258
			ad(4) = 0.0254
			ad(5) = 0.0248
			ad(6) = 0.0242

			ad(7) = 0.0235
			ad(8) = 0.0229
			ad(9) = 0.0222
			ad(10) = 0.0214

			ad(11) = 0.0207
			ad(12) = 0.02
			ad(13) = 0.0193

			ad(14) = 0.0186

			ad(15) = 0.0179
			ad(16) = 0.0172
			ad(17) = 0.0165
			ad(18) = 0.0158

			ad(19) = 0.0152
			ad(20) = 0.0146
			' bd rises to 0.071 at index 3 (Lx/Ly = 1.15) and then falls to 0.0397 at index 20.
			bd(0) = 0.0694

			bd(1) = 0.0705

			bd(2) = 0.0708

			bd(3) = 0.071
			bd(4) = 0.0707
			bd(5) = 0.07

			bd(6) = 0.0689

			bd(7) = 0.0676
			bd(8) = 0.066
			bd(9) = 0.0641

			bd(10) = 0.0621

			bd(11) = 0.0599
			bd(12) = 0.0577

			bd(13) = 0.0555

			bd(14) = 0.0531
			bd(15) = 0.0507
			bd(16) = 0.0484
			bd(17) = 0.0461
			bd(18) = 0.0439
			bd(19) = 0.0418
			bd(20) = 0.0397

			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.07 selects i = 105 and k = 1 with fraction 0.4. Then v3 =
					' 0.0705 + 0.4·(0.0708 − 0.0705) = 0.07062.
					v3 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v3 * (ph) * 100000, "0")
					' Text3(0) and Text3(1) both take the bd value v3.
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v3 * (ph) * 100000, "0")
					' The total load is divided by 2·qly + 6·qlx/5. Example: qr = 10, qlx = 6, qly
					' = 4 gives 240/15.2 = 15.789, so 15789 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (2 * qly + 6 * qlx / 5) * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' First of four blocks that share identical ak, ad, bk and bd tables and the same reaction
		' formula. Each has Button2 on one of __Tb1_1 or __Tb1_3 and one of __Tb1_0 or __Tb1_2,
		' which pick the fields for v3 and v4. Here Button2 on __Tb1_1 and __Tb1_2 sends v3 to
		' Text3(2) and v4 to Text3(1).
		If __Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			' ak(0) and ad(0) are both 0.0269, and bk(0) and bd(0) are both 0.0625. So at Lx/Ly =
			' 1.0 v1 equals v2 and v3 equals v4.
			ak(0) = 0.0269
			
			ak(1) = 0.0282
			ak(2) = 0.0292
			
			ak(3) = 0.0301
			
			ak(4) = 0.0309
			
			ak(5) = 0.0314
			
			ak(6) = 0.0319
			
			ak(7) = 0.032
			
			ak(8) = 0.0323
			
			ak(9) = 0.0324
			
			ak(10) = 0.0324
			
			ak(11) = 0.0323
			
			ak(12) = 0.0321
			ak(13) = 0.0319
			
			ak(14) = 0.0316
			
			ak(15) = 0.0313
			
			ak(16) = 0.0308
			ak(17) = 0.0306
			
			ak(18) = 0.0302
			
			ak(19) = 0.0299
			
			ak(20) = 0.0294
			ad(0) = 0.0269
			
			ad(1) = 0.0255
			
			ad(2) = 0.0242
			
			ad(3) = 0.0228
			
			ad(4) = 0.0214
			
			ad(5) = 0.0202
			
			ad(6) = 0.0188
			
			ad(7) = 0.0176
			
			ad(8) = 0.0165
			
			ad(9) = 0.0154
			
			ad(10) = 0.0144
			
			ad(11) = 0.0134
			
			ad(12) = 0.0125
			
			ad(13) = 0.0117
			
			ad(14) = 0.0109
			
			ad(15) = 0.0097
			
			ad(16) = 0.0096
			
			ad(17) = 0.0089
			
			ad(18) = 0.0084
			
			ad(19) = 0.0078
			
			ad(20) = 0.0074
			
			bk(0) = 0.0625
			
			bk(1) = 0.0655
			
			bk(2) = 0.0675
			
			bk(3) = 0.0691
			
			bk(4) = 0.0703
			
			bk(5) = 0.071
			
			bk(6) = 0.0711
			
			bk(7) = 0.0711
			
			bk(8) = 0.0709
			
			bk(9) = 0.0703
			
			bk(10) = 0.0695
			
			bk(11) = 0.0686
			
			bk(12) = 0.0678
			
			bk(13) = 0.0668
			
			bk(14) = 0.0657
			
			bk(15) = 0.0645
			
			bk(16) = 0.0635
			
			bk(17) = 0.0622
			
			bk(18) = 0.0612
			
			bk(19) = 0.0599
			
			bk(20) = 0.0588
			
			bd(0) = 0.0625
			
			bd(1) = 0.059
			
			bd(2) = 0.0558
			
			bd(3) = 0.0522
			
			bd(4) = 0.0488
			
			bd(5) = 0.0454
			
			bd(6) = 0.0421
			bd(7) = 0.0391
			
			bd(8) = 0.0361
			
			bd(9) = 0.0334
			
			bd(10) = 0.031
			
			bd(11) = 0.0286
			
			bd(12) = 0.0265
			
			bd(13) = 0.0245
			
			bd(14) = 0.0228
			
			bd(15) = 0.0211
			
			bd(16) = 0.0196
			
			bd(17) = 0.0183
			
			bd(18) = 0.0169
			
			bd(19) = 0.016
			
			bd(20) = 0.0147
			
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					' Example: Lx/Ly = 1.53 selects i = 150 and k = 10 with fraction 0.6. Then v3
					' = 0.0695 + 0.6·(0.0686 − 0.0695) = 0.06896, and v4 = 0.031 + 0.6·(0.0286 −
					' 0.031) = 0.02956.
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					' v4 comes from the bd table and goes to Text3(1), while v3 from bk goes to
					' Text3(2).
					v4 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (ph) * 100000, "0")
					' Example: v4 = 0.02956 with qr = 10, qlx = 6.12 and qly = 4 gives ph = 244.8
					' and adds 0.02956·244.8·100000 = 723628.8, which is written as 723629.
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v4 * (ph) * 100000, "0")
					' The total load is divided by the sum of the sides and then by 1.6. Example:
					' qr = 10, qlx = 6, qly = 4 gives 240/10/1.6 = 15, so 15000 is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + qlx) / 1.6 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Same tables as the block above, with Button2 on __Tb1_0 and __Tb1_1. v3 goes to Text3(2)
		' and v4 to Text3(0).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			
			ak(0) = 0.0269
			
			ak(1) = 0.0282
			
			ak(2) = 0.0292
			
			ak(3) = 0.0301
			
			ak(4) = 0.0309
			
			ak(5) = 0.0314
			
			ak(6) = 0.0319
			
			ak(7) = 0.032
			
			ak(8) = 0.0323
			
			ak(9) = 0.0324
			
			ak(10) = 0.0324
			
			ak(11) = 0.0323
			
			ak(12) = 0.0321
			ak(13) = 0.0319
			
			ak(14) = 0.0316
			
			ak(15) = 0.0313
			
			ak(16) = 0.0308
			ak(17) = 0.0306
			
			ak(18) = 0.0302
			
			ak(19) = 0.0299
			
			ak(20) = 0.0294
			ad(0) = 0.0269
			
			ad(1) = 0.0255
			
			ad(2) = 0.0242
			
			ad(3) = 0.0228
			
			ad(4) = 0.0214
			
			ad(5) = 0.0202
			
			ad(6) = 0.0188
			
			ad(7) = 0.0176
			
			ad(8) = 0.0165
			
			ad(9) = 0.0154
			
			ad(10) = 0.0144
			
			ad(11) = 0.0134
			
			ad(12) = 0.0125
			
			ad(13) = 0.0117
			
			ad(14) = 0.0109
			
			ad(15) = 0.0097
			
			ad(16) = 0.0096
			
			ad(17) = 0.0089
			
			ad(18) = 0.0084
			
			ad(19) = 0.0078
			
			ad(20) = 0.0074
			
			bk(0) = 0.0625
			
			bk(1) = 0.0655
			
			bk(2) = 0.0675
			
			bk(3) = 0.0691
			
			bk(4) = 0.0703
			
			bk(5) = 0.071
			
			bk(6) = 0.0711
			
			bk(7) = 0.0711
			
			bk(8) = 0.0709
			
			bk(9) = 0.0703
			
			bk(10) = 0.0695
			
			bk(11) = 0.0686
			
			bk(12) = 0.0678
			
			bk(13) = 0.0668
			
			bk(14) = 0.0657
			
			bk(15) = 0.0645
			
			bk(16) = 0.0635
			
			bk(17) = 0.0622
			
			bk(18) = 0.0612
			
			bk(19) = 0.0599
			
			bk(20) = 0.0588
			
			bd(0) = 0.0625
			
			bd(1) = 0.059
			
			bd(2) = 0.0558
			
			bd(3) = 0.0522
			
			bd(4) = 0.0488
			
			bd(5) = 0.0454
			
			bd(6) = 0.0421
			bd(7) = 0.0391
			
			bd(8) = 0.0361
			
			bd(9) = 0.0334
			
			bd(10) = 0.031
			
			bd(11) = 0.0286
			
			bd(12) = 0.0265
			
			bd(13) = 0.0245
			
			bd(14) = 0.0228
			
			bd(15) = 0.0211
			
			bd(16) = 0.0196
			
			bd(17) = 0.0183
			
			bd(18) = 0.0169
			
			bd(19) = 0.016
			
			bd(20) = 0.0147
			
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					v4 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + v3 * (ph) * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v4 * (ph) * 100000, "0")
					' Same reaction formula as the block above. Only the fields that take v3 and
					' v4 differ between these last four blocks.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + qlx) / 1.6 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Same tables again, with Button2 on __Tb1_2 and __Tb1_3. v3 goes to Text3(3) and v4 to
		' Text3(1).
		If __Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button2.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			
			ak(0) = 0.0269
			
			ak(1) = 0.0282
			
			ak(2) = 0.0292
			
			ak(3) = 0.0301
			
			ak(4) = 0.0309
			
			ak(5) = 0.0314
			
			ak(6) = 0.0319
			
			ak(7) = 0.032
			
			ak(8) = 0.0323
			
			ak(9) = 0.0324
			
			ak(10) = 0.0324
			
			ak(11) = 0.0323
			
			ak(12) = 0.0321
			ak(13) = 0.0319
			
			ak(14) = 0.0316
			
			ak(15) = 0.0313
			
			ak(16) = 0.0308
			ak(17) = 0.0306
			
			ak(18) = 0.0302
			
			ak(19) = 0.0299
			
			ak(20) = 0.0294
			ad(0) = 0.0269
			
			ad(1) = 0.0255
			
			ad(2) = 0.0242
			
			ad(3) = 0.0228
			
			ad(4) = 0.0214
			
			ad(5) = 0.0202
			
			ad(6) = 0.0188
			
			ad(7) = 0.0176
			
			ad(8) = 0.0165
			
			ad(9) = 0.0154
			
			ad(10) = 0.0144
			
			ad(11) = 0.0134
			
			ad(12) = 0.0125
			
			ad(13) = 0.0117
			
			ad(14) = 0.0109
			
			ad(15) = 0.0097
			
			ad(16) = 0.0096
			
			ad(17) = 0.0089
			
			ad(18) = 0.0084
			
			ad(19) = 0.0078
			
			ad(20) = 0.0074
			
			bk(0) = 0.0625
			
			bk(1) = 0.0655
			
			bk(2) = 0.0675
			
			bk(3) = 0.0691
			
			bk(4) = 0.0703
			
			bk(5) = 0.071
			
			bk(6) = 0.0711
			
			bk(7) = 0.0711
			
			bk(8) = 0.0709
			
			bk(9) = 0.0703
			
			bk(10) = 0.0695
			
			bk(11) = 0.0686
			
			bk(12) = 0.0678
			
			bk(13) = 0.0668
			
			bk(14) = 0.0657
			
			bk(15) = 0.0645
			
			bk(16) = 0.0635
			
			bk(17) = 0.0622
			
			bk(18) = 0.0612
			
			bk(19) = 0.0599
			
			bk(20) = 0.0588
			
			bd(0) = 0.0625
			
			bd(1) = 0.059
			
			bd(2) = 0.0558
			
			bd(3) = 0.0522
			
			bd(4) = 0.0488
			
			bd(5) = 0.0454
			
			bd(6) = 0.0421
			bd(7) = 0.0391
			
			bd(8) = 0.0361
			
			bd(9) = 0.0334
			
			bd(10) = 0.031
			
			bd(11) = 0.0286
			
			bd(12) = 0.0265
			
			bd(13) = 0.0245
			
			bd(14) = 0.0228
			
			bd(15) = 0.0211
			
			bd(16) = 0.0196
			
			bd(17) = 0.0183
			
			bd(18) = 0.0169
			
			bd(19) = 0.016
			
			bd(20) = 0.0147
			
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					v4 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (ph) * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + v4 * (ph) * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + qlx) / 1.6 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		
		' Last of the four shared-table blocks, with Button2 on __Tb1_0 and __Tb1_3. v3 goes to
		' Text3(3) and v4 to Text3(0).
		If __Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked Then
			If (qlx / qly) > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
				Exit Sub
			End If
			
			ak(0) = 0.0269
			
			ak(1) = 0.0282
			
			ak(2) = 0.0292
			
			ak(3) = 0.0301
			
			ak(4) = 0.0309
			
			ak(5) = 0.0314
			
			ak(6) = 0.0319
			
			ak(7) = 0.032
			
			ak(8) = 0.0323
			
			ak(9) = 0.0324
			
			ak(10) = 0.0324
			
			ak(11) = 0.0323
			
			ak(12) = 0.0321
			ak(13) = 0.0319
			
			ak(14) = 0.0316
			
			ak(15) = 0.0313
			
			ak(16) = 0.0308
			ak(17) = 0.0306
			
			ak(18) = 0.0302
			
			ak(19) = 0.0299
			
			ak(20) = 0.0294
			ad(0) = 0.0269
			
			ad(1) = 0.0255
			
			ad(2) = 0.0242
			
			ad(3) = 0.0228
			
			ad(4) = 0.0214
			
			ad(5) = 0.0202
			
			ad(6) = 0.0188
			
			ad(7) = 0.0176
			
			ad(8) = 0.0165
			
			ad(9) = 0.0154
			
			ad(10) = 0.0144
			
			ad(11) = 0.0134
			
			ad(12) = 0.0125
			
			ad(13) = 0.0117
			
			ad(14) = 0.0109
			
			ad(15) = 0.0097
			
			ad(16) = 0.0096
			
			ad(17) = 0.0089
			
			ad(18) = 0.0084
			
			ad(19) = 0.0078
			
			ad(20) = 0.0074
			
			bk(0) = 0.0625
			
			bk(1) = 0.0655
			
			bk(2) = 0.0675
			
			bk(3) = 0.0691
			
			bk(4) = 0.0703
			
			bk(5) = 0.071
			
			bk(6) = 0.0711
			
			bk(7) = 0.0711
			
			bk(8) = 0.0709
			
			bk(9) = 0.0703
			
			bk(10) = 0.0695
			
			bk(11) = 0.0686
			
			bk(12) = 0.0678
			
			bk(13) = 0.0668
			
			bk(14) = 0.0657
			
			bk(15) = 0.0645
			
			bk(16) = 0.0635
			
			bk(17) = 0.0622
			
			bk(18) = 0.0612
			
			bk(19) = 0.0599
			
			bk(20) = 0.0588
			
			bd(0) = 0.0625
			
			bd(1) = 0.059
			
			bd(2) = 0.0558
			
			bd(3) = 0.0522
			
			bd(4) = 0.0488
			
			bd(5) = 0.0454
			
			bd(6) = 0.0421
			bd(7) = 0.0391
			
			bd(8) = 0.0361
			
			bd(9) = 0.0334
			
			bd(10) = 0.031
			
			bd(11) = 0.0286
			
			bd(12) = 0.0265
			
			bd(13) = 0.0245
			
			bd(14) = 0.0228
			
			bd(15) = 0.0211
			
			bd(16) = 0.0196
			
			bd(17) = 0.0183
			
			bd(18) = 0.0169
			
			bd(19) = 0.016
			
			bd(20) = 0.0147
			
			k = -1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				k = k + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					v2 = (qlx / qly - i / 100) / 0.05 * ((ak(k + 1)) - (ak(k))) + (ak(k))
					v1 = (qlx / qly - i / 100) / 0.05 * ((ad(k + 1)) - (ad(k))) + (ad(k))
					v3 = (qlx / qly - i / 100) / 0.05 * ((bk(k + 1)) - (bk(k))) + (bk(k))
					v4 = (qlx / qly - i / 100) / 0.05 * ((bd(k + 1)) - (bd(k))) + (bd(k))
					ph = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + v1 * (ph) * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + v2 * (ph) * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + v3 * (ph) * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + v4 * (ph) * 100000, "0")
					' Same (qly + qlx)·1.6 divisor as the three blocks above.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ph / (qly + qlx) / 1.6 * 1000, "0")
					krr = krr + 1
				End If
			Next i
		End If
		' Reached only when no ratio guard fired, because each guard leaves through Exit Sub
		' before this call.
		raspr1()
	End Sub
End Class
End Namespace
