' Adds the effect of a distributed load qr over the dimensions qlx and qly to running totals kept
' as text in the Text3 boxes. raspr tests the checked button of four Tb1 groups against a series
' of combinations. Each matching combination loads its own coefficient tables into the form-level
' arrays ak, ad, bk and bd, checks the side ratio against that table's range, and linearly
' interpolates coefficients for the actual ratio. Each bracket hit adds rounded values to chosen
' Text3 boxes and increments krr. An out-of-range ratio stops the method with a red warning and
' ifix = 1; otherwise raspr1 is called once at the end.
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The If blocks below are independent, with no ElseIf, but the button combinations they test
	''' all differ from one another. So when each Tb1 group has exactly one checked button, at most
	''' one block does any work. A block leaves early only when its ratio check fails. Otherwise
	''' control falls through every later test to the raspr1 call at the end.
	''' </summary>
	Private Sub raspr()
		
		' mk, md, mb and mw receive the interpolated coefficients for the current bracket. Which
		' of the arrays ak, ad, bk and bd feeds mb or mw changes from block to block.
		Dim mk As Double
		Dim md As Double
		Dim mb As Double
		' mq is the whole load qr*qlx*qly. It feeds the Text3(7) share in every block, and in the
		' 21-point blocks it also multiplies every coefficient.
		Dim mq, mw As Double
		' i steps through bracket start points and j is the table index of that bracket's lower
		' end. Both are Short, but i / 10 and i / 100 still give Doubles, because the VB /
		' operator always divides in floating point.
		Dim i, j As Short
		' h is the width of the current bracket in the loops keyed on qlx/qly. Their table points
		' are not evenly spaced, so the width cannot be a constant there.
		Dim h As Double
		
		' Button-index combinations (Tb1_0..Tb1_3) = (1,1,1,3) and (1,3,1,1) share one table keyed
		' on qly/qlx from 0.3 to 1.0. Checked is Boolean, so And works as a logical And that
		' evaluates every operand.
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button3.Checked) Or (__Tb1_0_Button1.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked) Then
			' Rejects ratios below the first table point; the warning text names this ratio as
			' Ly/Lx. Double division by zero raises no exception in VB.NET. With qlx = 0 and qly >
			' 0 the quotient is +Infinity, so the check passes and no bracket below can match.
			If qly / qlx < 0.3 Then
				' On rejection, Label9 shows the warning in dark red, since OLE colour &HC0 has
				' red 192 and no green or blue. Image2 replaces Image1, Timer2 starts and ifix is
				' set to 1. Exit Sub then skips every later block and the raspr1 call, while
				' anything an earlier block already added to Text3 stays.
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			' Index n holds the table value at qly/qlx = 0.3 + 0.1*n, so eight points bound the
			' seven brackets the loop tests. Only entries 0 to 7 are written. Higher entries of
			' these shared arrays keep what an earlier block stored and are not read here.
			ad(0) = 0.0256
			ad(1) = 0.0415
			ad(2) = 0.0575
			ad(3) = 0.0724
			ad(4) = 0.0848
			ad(5) = 0.0922
			ad(6) = 0.1037
			ad(7) = 0.1108
			ak(0) = 0.0082
			ak(1) = 0.0126
			ak(2) = 0.0161
			ak(3) = 0.0184
			ak(4) = 0.0198
			ak(5) = 0.0207
			ak(6) = 0.0202
			ak(7) = 0.0195
			' j starts at -1 so that the first increment in the loop makes it 0 for i = 3, keeping
			' j = i - 3 throughout.
			j =  - 1
			' The bracket test reads qly1 while the interpolation reads qly; this method assigns
			' qly1 only in this exact-ratio case. A ratio of exactly 1 would fail the half-open
			' test for [0.9, 1.0), so qly1 is nudged down by 0.001. Trace: i = 9, j = 6, fraction
			' (1 - 0.9)/0.1 = 1, giving mk = ak(7) = 0.0195 and md = ad(7) = 0.1108.
			If qly / qlx = 1 Then qly1 = qly - 0.001
			' Walks the brackets [0.3, 0.4) up to [0.9, 1.0). They do not overlap, so at most one
			' iteration adds to the totals. A qly1/qlx outside [0.3, 1.0) matches none, leaving
			' Text3 and krr unchanged.
			For i = 3 To 9
				j = j + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					' Linear interpolation: the fraction of the way through the bracket times the
					' step to the next entry, plus the lower entry. Example with qly1 = qly and
					' qly/qlx = 0.45: i = 4, j = 1, fraction 0.5. Then mk = 0.0126 + 0.5*(0.0161 -
					' 0.0126) = 0.01435 and md = 0.0415 + 0.5*(0.0575 - 0.0415) = 0.0495.
					mk = (qly / qlx - i / 10) / 0.1 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qly / qlx - i / 10) / 0.1 * (ad(j + 1) - ad(j)) + ad(j)
					mq = qr * qlx * qly
					' Each result is added to the number already in the box. Val reads the leading
					' numeric part of the text, or 0 for empty text. The sum is formatted with
					' "0", so it is rounded to a whole number and becomes the new running total.
					' Contributions therefore accumulate rather than replace. Example: md =
					' 0.0495, qr = 1, qlx = 4 adds 0.0495*16*100000 = 79200.
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qlx ^ 2 * 100000, "0")
					' Text3(7) gains mq divided by qlx + 2*qly, times 1000. With qr = 1, qlx = 4,
					' qly = 2: mq = 8, and 8/(4 + 4)*1000 = 1000.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + qly * 2)) * 1000, "0")
					' krr counts bracket hits across all blocks and calls. It is never reset in
					' this method.
					krr = krr + 1
				End If 
			Next i
		End If 
		
		' Combinations (1,1,3,1) and (3,1,1,1) use a table keyed on the inverse ratio qlx/qly,
		' from 1.0 to 2.0, so the range check is an upper bound.
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button1.Checked) Or (__Tb1_0_Button3.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked) Then
			' Ratios above 2 are rejected with the Lx/Ly warning and the same exit steps as the
			' first block. With qly = 0 and qlx > 0 the quotient is +Infinity, which is rejected
			' here.
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			' Four points at qlx/qly = 1.0, 1.2, 1.5 and 2.0. The spacing is uneven, which is why
			' the loop below carries its own bracket width h.
			ak(0) = 0.1108
			ak(1) = 0.1201
			ak(2) = 0.1264
			ak(3) = 0.1316
			ad(0) = 0.0195
			ad(1) = 0.0179
			ad(2) = 0.0142
			ad(3) = 0.0088
			
			j =  - 1
			' At a ratio of exactly 2, the test on qly1 = qly + 0.001 sees a value just under 2,
			' inside [1.5, 2.0). The fraction (2 - 1.5)/0.5 = 1 then returns ak(3) = 0.1316 and
			' ad(3) = 0.0088.
			If qlx / qly = 2 Then qly1 = qly + 0.001
			' The loop runs i = 10, 12, then 14, which is rewritten to 15. The Next then moves i
			' to 17, past the limit, so exactly three brackets are tried: [1.0, 1.2) with h 0.2,
			' [1.2, 1.5) with h 0.3 and [1.5, 2.0) with h 0.5. Changing the step, limit or rewrite
			' would shift this sequence and the j indices with it.
			For i = 10 To 15 Step 2
				If i = 10 Then h = 0.2
				If i = 12 Then h = 0.3
				If i = 14 Then
					' Assigning the loop variable inside a VB.NET For is allowed, and the loop
					' continues from the new value. Moving i to 15 makes 1.5 the bracket start,
					' while j still becomes 2.
					i = 15
					h = 0.5
				End If 
				j = j + 1
				' The bracket's upper end is i/10 + h, written as (i + h*10)/10. A qlx/qly1 below
				' 1 matches no bracket and adds nothing.
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + h * 10) / 10 Then
					' Example with qly1 = qly and qlx/qly = 1.35: i = 12, j = 1, h = 0.3, fraction
					' 0.5. Then mk = 0.1201 + 0.5*(0.1264 - 0.1201) = 0.12325 and md = 0.0179 +
					' 0.5*(0.0142 - 0.0179) = 0.01605.
					mk = (qlx / qly - i / 10) / h * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 10) / h * (ad(j + 1) - ad(j)) + ad(j)
					mq = qr * qlx * qly
					' In the blocks keyed on qlx/qly, these two coefficients scale with qly^2
					' rather than qlx^2. The Text3(7) share divides by 2*qlx + qly instead of qlx
					' + 2*qly.
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,3,1,2) has the same qly/qlx range and brackets as the first block, plus a
		' third table bk. Its result goes to Text3(3).
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked) Then
			If qly / qlx < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			' ak is zero at ratios 0.3 to 0.6, so mk is 0 for qly/qlx below 0.6. It only rises
			' towards 0.0053 across the [0.6, 0.7) bracket.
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
			j =  - 1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				j = j + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					mk = (qly / qlx - i / 10) / 0.1 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qly / qlx - i / 10) / 0.1 * (ad(j + 1) - ad(j)) + ad(j)
					' mb uses the same bracket and fraction as mk and md. Unlike them, it is
					' scaled by qly^2, not qlx^2, before being added to Text3(3).
					mb = (qly / qlx - i / 10) / 0.1 * (bk(j + 1) - bk(j)) + bk(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qlx ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + qly * 2)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,2,1,3) loads the same three tables as the block above. The only
		' difference is that the bk result goes to Text3(2) instead of Text3(3).
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button3.Checked) Then
			If qly / qlx < 0.3 Then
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
			j =  - 1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				j = j + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					mk = (qly / qlx - i / 10) / 0.1 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qly / qlx - i / 10) / 0.1 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qly / qlx - i / 10) / 0.1 * (bk(j + 1) - bk(j)) + bk(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qlx ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + qly * 2)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,1,3,1) uses the qlx/qly brackets with a third table bd. The bd result is
		' scaled by qlx^2 and added to Text3(0), while Text3(4) and Text3(5) use qly^2.
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			' Entry 0 of ak and ad repeats end values of the qly/qlx tables in the two blocks
			' above, with the roles of ak and ad exchanged. ak(0) = 0.0955 equals their ad(7), and
			' ad(0) = 0.0144 equals their ak(7).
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then h = 0.2
				If i = 12 Then h = 0.3
				If i = 14 Then
					i = 15
					h = 0.5
				End If 
				j = j + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + h * 10) / 10 Then
					mk = (qlx / qly - i / 10) / h * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 10) / h * (ad(j + 1) - ad(j)) + ad(j)
					' Here mb is read from bd, not bk. The local names mb and mw do not track
					' which array a value came from.
					mb = (qlx / qly - i / 10) / h * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qly ^ 2 * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mb * qr * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (3,1,2,1) repeats the previous block's tables and formulas. Only the bd
		' result goes to Text3(1) instead of Text3(0).
		If (__Tb1_0_Button3.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then h = 0.2
				If i = 12 Then h = 0.3
				If i = 14 Then
					i = 15
					h = 0.5
				End If 
				j = j + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + h * 10) / 10 Then
					mk = (qlx / qly - i / 10) / h * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 10) / h * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 10) / h * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mb * qr * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combinations (2,3,2,1) and (2,1,2,3) use a qly/qlx table with bd. The single bd result,
		' held in mb, is added to both Text3(1) and Text3(0).
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked) Or (__Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button3.Checked) Then
			If qly / qlx < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			' ak rises to 0.0104 at ratio 0.6 and falls back to 0.0073 at 1.0, so mk is not
			' monotonic in the ratio. Interpolation still works piecewise, because each bracket
			' reads only its own two end points.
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
			bd(0) = 0.0693
			bd(1) = 0.0782
			bd(2) = 0.0846
			bd(3) = 0.0852
			bd(4) = 0.0854
			bd(5) = 0.0853
			bd(6) = 0.085
			bd(7) = 0.0848
			j =  - 1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				j = j + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					mk = (qly / qlx - i / 10) / 0.1 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qly / qlx - i / 10) / 0.1 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qly / qlx - i / 10) / 0.1 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qlx ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + qly * 2)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combinations (1,2,3,2) and (3,2,1,2) use a qlx/qly table with bk. Its result is scaled
		' by qlx^2 and added to both Text3(2) and Text3(3).
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button2.Checked) Or (__Tb1_0_Button3.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			ak(0) = 0.0445
			ak(1) = 0.0447
			ak(2) = 0.0449
			ak(3) = 0.045
			ad(0) = 0.0073
			ad(1) = 0.0055
			ad(2) = 0.0033
			ad(3) = 0.0011
			' bk(2) and bk(3) are both 0.0845, so mb stays 0.0845 throughout the last bracket
			' [1.5, 2.0).
			bk(0) = 0.0848
			bk(1) = 0.0846
			bk(2) = 0.0845
			bk(3) = 0.0845
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then h = 0.2
				If i = 12 Then h = 0.3
				If i = 14 Then
					i = 15
					h = 0.5
				End If 
				j = j + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + h * 10) / 10 Then
					mk = (qlx / qly - i / 10) / h * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 10) / h * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 10) / h * (bk(j + 1) - bk(j)) + bk(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qly ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * qr * qlx ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * qr * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,3,2,2) is a qly/qlx block using all four arrays. bk feeds Text3(3)
		' through mb, and bd feeds both Text3(1) and Text3(0) through mw.
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button3.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button2.Checked) Then
			If qly / qlx < 0.3 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Ly/Lx >= 0.3 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			' ak(0) and ak(1) are zero, so mk is 0 for qly/qlx in [0.3, 0.4) and climbs to 0.0015
			' across [0.4, 0.5).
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
			j =  - 1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				j = j + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					mk = (qly / qlx - i / 10) / 0.1 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qly / qlx - i / 10) / 0.1 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qly / qlx - i / 10) / 0.1 * (bk(j + 1) - bk(j)) + bk(j)
					' mw interpolates bd with the same fraction as the other three. Example with
					' qly1 = qly and qly/qlx = 0.75: i = 7, j = 4, fraction 0.5, so mw = 0.0837 +
					' 0.5*(0.0848 - 0.0837) = 0.08425. That value is added twice, scaled by qly^2.
					mw = (qly / qlx - i / 10) / 0.1 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qlx ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mw * qr * qly ^ 2 * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mw * qr * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + qly * 2)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,2,2,3) loads exactly the tables of the block above. Only the bk result
		' goes to Text3(2) instead of Text3(3).
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button3.Checked) Then
			If qly / qlx < 0.3 Then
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
			j =  - 1
			If qly / qlx = 1 Then qly1 = qly - 0.001
			For i = 3 To 9
				j = j + 1
				If qly1 / qlx >= i / 10 And qly1 / qlx < (i + 1) / 10 Then
					mk = (qly / qlx - i / 10) / 0.1 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qly / qlx - i / 10) / 0.1 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qly / qlx - i / 10) / 0.1 * (bk(j + 1) - bk(j)) + bk(j)
					mw = (qly / qlx - i / 10) / 0.1 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qlx ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qlx ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mw * qr * qly ^ 2 * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mw * qr * qly ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + qly * 2)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,2,3,2) is a qlx/qly block with both bk and bd. Unlike the other qlx/qly
		' blocks, the bk result is scaled by qly^2 and goes to Text3(2) and Text3(3). Only the bd
		' result is scaled by qlx^2, into Text3(0).
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button3.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then h = 0.2
				If i = 12 Then h = 0.3
				If i = 14 Then
					i = 15
					h = 0.5
				End If 
				j = j + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + h * 10) / 10 Then
					mk = (qlx / qly - i / 10) / h * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 10) / h * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 10) / h * (bk(j + 1) - bk(j)) + bk(j)
					' Example with qly1 = qly and qlx/qly = 1.1: i = 10, j = 0, h = 0.2, fraction
					' 0.5. Then mw = 0.0559 + 0.5*(0.0387 - 0.0559) = 0.0473.
					mw = (qlx / qly - i / 10) / h * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qly ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mw * qr * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (3,2,2,2) uses the same tables as the block above, with the bd result sent
		' to Text3(1) instead of Text3(0). The &HC0& below is the Long-typed literal of the same
		' colour value as &HC0.
		If (__Tb1_0_Button3.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 10 To 15 Step 2
				If i = 10 Then h = 0.2
				If i = 12 Then h = 0.3
				If i = 14 Then
					i = 15
					h = 0.5
				End If 
				j = j + 1
				If qlx / qly1 >= i / 10 And qlx / qly1 < (i + h * 10) / 10 Then
					mk = (qlx / qly - i / 10) / h * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 10) / h * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 10) / h * (bk(j + 1) - bk(j)) + bk(j)
					mw = (qlx / qly - i / 10) / h * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * qr * qly ^ 2 * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * qr * qly ^ 2 * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * qr * qly ^ 2 * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mw * qr * qlx ^ 2 * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		'выполняются условия для шарнирного контура
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked) Then
			' All four groups on Button1 select a 21-point table for qlx/qly from 1.00 to 2.00.
			' Ratios above 2 are rejected as in the other qlx/qly blocks.
			If qlx / qly > 2 Then 
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			' Entry n holds the value at qlx/qly = 1.00 + 0.05*n, so indices 0 to 20 bound twenty
			' brackets. ak(0) and ad(0) are both 0.0365, so at a ratio of exactly 1, mk and md are
			' equal.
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
			j =  - 1
			' This is the same ratio-2 nudge as in the shorter loops. The test sees a value just
			' under 2, which falls in [1.95, 2.00) with fraction 1, giving ak(20) = 0.0473 and
			' ad(20) = 0.0118.
			If qlx / qly = 2 Then qly1 = qly + 0.001
			' i runs 100, 105, ..., 195, twenty values, and j runs 0 to 19. So j + 1 reaches 20,
			' the last entry written above.
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					' Example with qly1 = qly and qlx/qly = 1.33: i = 130, j = 6, fraction (1.33 -
					' 1.30)/0.05 = 0.6. Then mk = 0.0452 + 0.6*(0.0461 - 0.0452) = 0.04574 and md
					' = 0.0268 + 0.6*(0.0253 - 0.0268) = 0.0259.
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mq = qr * qlx * qly
					' In the 21-point blocks, each coefficient multiplies mq = qr*qlx*qly rather
					' than the square of one side. With qr = 1, qlx = 4, qly = 3 (ratio about
					' 1.33, md about 0.0259), the increment is about 0.0259*12*100000 = 31080.
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					' Text3(7) here divides mq by 2*qlx + 2*qly. With qr = 1, qlx = 4, qly = 3
					' that is 12/14*1000, rounded to 857.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx * 2 + qly * 2)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,2,1,1) adds a bk result to Text3(2). The Text3(7) share uses the divisor
		' qlx + 5*qlx/3 + 2*qly and then a factor 5/3.
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * mq * 100000, "0")
					' Worked: qr = 1, qlx = 4, qly = 3 gives mq = 12 and a divisor of 4 + 6.667 +
					' 6 = 16.667. Then 12/16.667*5/3*1000 = 1200.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + 5 * qlx / 3 + 2 * qly)) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,1,1,2) uses the same three tables and formulas as the block above. Only
		' the bk result goes to Text3(3) instead of Text3(2).
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * mq * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qlx + 5 * qlx / 3 + 2 * qly)) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,1,1,1) sends a bd result to Text3(0). Its Text3(7) divisor swaps the
		' roles of qlx and qly compared with the two blocks above.
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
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
			
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mw = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mw * mq * 100000, "0")
					' Worked: qr = 1, qlx = 4, qly = 3 gives mq = 12 and a divisor of 3 + 5 + 8 =
					' 16. Then 12/16*5/3*1000 = 1250.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qly + 5 * qly / 3 + 2 * qlx)) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,1,2,1) repeats the previous block's tables and formulas. Only the bd
		' result goes to Text3(1) instead of Text3(0).
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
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
			
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mw = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mw * mq * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qly + 5 * qly / 3 + 2 * qlx)) * 5 / 3 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,2,1,2) adds a single bk result to both Text3(2) and Text3(3). Text3(7)
		' uses the divisor 6*qly/5 + 2*qlx with no extra factor.
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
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
			
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				' Example with qly1 = qly and qlx/qly = 1.625: i = 160, j = 12, fraction 0.5. Then
				' mk = 0.0226 + 0.5*(0.0221 - 0.0226) = 0.02235, md = 0.00535 and mb = 0.0506 +
				' 0.5*(0.0493 - 0.0506) = 0.04995.
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * mq * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * mq * 100000, "0")
					' Worked: qr = 1, qlx = 4, qly = 3 gives 12/(3.6 + 8)*1000 = 1034.48, which
					' the "0" format rounds to 1034 before it is added.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (6 * qly / 5 + 2 * qlx)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,1,2,1) adds a bd result, held in mb here, to both Text3(0) and Text3(1).
		' The Text3(7) divisor is 2*qly + 6*qlx/5.
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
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
			
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mb * mq * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mb * mq * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (2 * qly + 6 * qlx / 5)) * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,2,2,1) uses four tables. bk goes to Text3(2), bd goes to Text3(1), and
		' Text3(7) gets mq/(qly + qlx)/1.6*1000.
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
				Image2.Visible = True
				Image1.Visible = False
				Timer2.Enabled = True
				ifix = 1
				Exit Sub
			End If 
			
			' ak(0) = ad(0) = 0.0269 and bk(0) = bd(0) = 0.0625. At a ratio of exactly 1, each
			' pair therefore gives the same coefficient.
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
			
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					mw = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * mq * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mw * mq * 100000, "0")
					' Worked: qr = 1, qlx = 4, qly = 3 gives 12/7/1.6*1000 = 1071.4, added as
					' 1071.
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qly + qlx)) / 1.6 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,2,1,1) uses the same four tables and formulas as the block above. bk goes
		' to Text3(2) and bd to Text3(0).
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button2.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button1.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					mw = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(2).Text = VB6.Format(Val(Text3(2).Text) + mb * mq * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mw * mq * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qly + qlx)) / 1.6 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (1,1,2,2) uses the same four tables and formulas. bk goes to Text3(3) and bd
		' to Text3(1).
		If (__Tb1_0_Button1.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button2.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					mw = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * mq * 100000, "0")
					Text3(1).Text = VB6.Format(Val(Text3(1).Text) + mw * mq * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qly + qlx)) / 1.6 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Combination (2,1,1,2) uses the same four tables and formulas. bk goes to Text3(3) and bd
		' to Text3(0).
		If (__Tb1_0_Button2.Checked And __Tb1_1_Button1.Checked And __Tb1_2_Button1.Checked And __Tb1_3_Button2.Checked) Then
			If qlx / qly > 2 Then
				Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
				Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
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
			j =  - 1
			If qlx / qly = 2 Then qly1 = qly + 0.001
			For i = 100 To 195 Step 5
				j = j + 1
				If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
					mk = (qlx / qly - i / 100) / 0.05 * (ak(j + 1) - ak(j)) + ak(j)
					md = (qlx / qly - i / 100) / 0.05 * (ad(j + 1) - ad(j)) + ad(j)
					mb = (qlx / qly - i / 100) / 0.05 * (bk(j + 1) - bk(j)) + bk(j)
					' Example with qly1 = qly and qlx/qly = 1.72: i = 170, j = 14, fraction 0.4.
					' Then mb = 0.0657 + 0.4*(0.0645 - 0.0657) = 0.06522 and mw = 0.0228 +
					' 0.4*(0.0211 - 0.0228) = 0.02212.
					mw = (qlx / qly - i / 100) / 0.05 * (bd(j + 1) - bd(j)) + bd(j)
					mq = qr * qlx * qly
					Text3(4).Text = VB6.Format(Val(Text3(4).Text) + md * mq * 100000, "0")
					Text3(5).Text = VB6.Format(Val(Text3(5).Text) + mk * mq * 100000, "0")
					Text3(3).Text = VB6.Format(Val(Text3(3).Text) + mb * mq * 100000, "0")
					Text3(0).Text = VB6.Format(Val(Text3(0).Text) + mw * mq * 100000, "0")
					Text3(7).Text = VB6.Format(Val(Text3(7).Text) + (mq / (qly + qlx)) / 1.6 * 1000, "0")
					krr = krr + 1
				End If 
			Next i
		End If 
		' Reached only when no block rejected its ratio. A combination that matches no block, or a
		' ratio that hits no bracket, still gets here with Text3 and krr untouched. ifix is set
		' only on rejection and never reset in this method.
		Call raspr1()
	End Sub
End Class
End Namespace
