' Runs the full reinforcement design of a beam section: a bending design for the negative and
' positive moment, then a shear design over a series of load cases, then a restore of the user's
' inputs and a redraw. Each calculation pass is a call to cmdrasch_Click. Module-level fields
' (qrdv/qrdn, qrkv/qrkn, qrshv1/qrshn1, kchs/kchr and flags such as krpsh, kazk and irq) are set
' before each call and read or reset after it, so the order of assignments around every call
' matters. Text1 items 16, 17, 26, 27 and 28 carry the per-case values into cmdrasch_Click; they
' are saved at the start and written back at the end or in the error handler. The code treats an
' OLE value of 255 on Text5's background as a failed step, and most stages test it and jump to the
' restore code.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports AxMSFlexGridLib
Imports System.Management

Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Control runs through two Do loops that are left by Exit Do rather than by a loop condition.
	''' The outer loop repeats the whole bending design when the crack or deflection check asks for
	''' a recalculation. The inner loop repeats a single-sign pass. Labels 405, 555 and 56 mark the
	''' start of the shear stage, the restore of the bending results and the final restore of
	''' inputs.
	''' </summary>
	Private Sub cmd1_Click()
		' Snapshot of the four rebar text boxes as the user typed them. At the end these texts
		' take priority over the sarz1..sarz4 copies whenever krst was not empty.
		Dim sarmat1_ras, sarmat2_ras, sarmat3_ras, sarmat4_ras As String
		Dim stro, sffuns1, sffuns2, sffuns3, sffuns4, sffuns5, sffuns6 As String
		' The checkbox and option states below are stored with CShort, so a checked box becomes -1
		' and an unchecked one 0. Tests such as sostr = -1 therefore mean the box was checked when
		' the handler started, and CBool turns the values back into states for the restore.
		Dim snnnf, sbasl, sstrsh, sstrsv, sostr As Short
		Dim d As Single(,)
		Dim sh32 As Short
		Dim textBox39s As String
		Dim qmmx1_1 As Double
		Dim qmmx11_1, azzzs As String
		Dim iikhk As Boolean
		Dim iqnull, k9, j, jl1, sovrez As Short
		Dim q11tm, q12tm, qsos1, qb, qb1 As Double
		Dim sfco, sfco1, sfco2, sfco3, chehk, chehk1 As String
		Dim sh33_ras, sh331_ras, sh332_ras, sh33_ras1, sh331_ras1, sh332_ras1 As String
		Dim sh336, sh337 As Short
		Dim kot_s As Integer
		Dim sh33, sh331, sh332, sh333, sh334, sh335 As Double
		Dim chrmb, chsm, chrm As Short
		Dim dvm, kvm1, shvm, dnm, knm1, shnm As Double
		Dim dr1, dr2, dr3, dl1, dl2, dl3 As String

		sarmat1_ras = ""
		sarmat2_ras = ""
		sarmat3_ras = ""
		sarmat4_ras = ""
		' The critical-error box is informational only: execution continues once it is dismissed.
		If b_otchet = False Then MsgBox("Критическая ошибка", MsgBoxStyle.Critical, "Критическое сообщение")
		sarmat1_ras = krst.Text
		sarmat2_ras = ksst.Text
		sarmat3_ras = shp1.Text
		sarmat4_ras = shp.Text
		' checkkk reports a failed input check through the shared ichhkkk flag. The flag is
		' cleared first so that a stale 1 from an earlier run cannot stop this one.
		ichhkkk = 0
		checkkk()
		If ichhkkk = 1 Then Exit Sub
		' kpaptr1 stays 1 for the whole run and is put back to 0 in the final restore block.
		' Command1_Click runs with both flags already set.
		kpaptr = 0
		kpaptr1 = 1
		Command1_Click(Command1, New System.EventArgs())

		stro = ""
		' These inputs are overwritten below and used as working fields. They are written back
		' both at label 56 and in the L12 error handler, so the form shows the user's values
		' again.
		sffuns1 = Text1.Item(17).Text
		sffuns2 = Text1.Item(16).Text
		sffuns3 = Text1.Item(26).Text
		sffuns4 = Text1.Item(27).Text
		sffuns5 = Text1.Item(28).Text
		sffuns6 = shh.Text
		' snnnf gates the bending stage (it is tested before the moment passes) and sbasl gates
		' the shear stage at label 405.
		snnnf = CShort(dfr.Checked)
		sbasl = CShort(efr.Checked)
		sstrsh = CShort(Op6(0).Checked)
		sstrsv = CShort(Op6(1).Checked)
		sostr = CShort(mnvrprt.Checked)
		i105 = CShort(mn_progib(0).Checked)

		' Each pass of this outer loop is one run of the bending design. It repeats only from the
		' test at its bottom, when sostr is set and Text23, Text24 or Text25 still show colour 255
		' after the design. Every other path leaves it with Exit Do.
		Do
928:
			' These values are cleared at the top of every pass so that a recalculation does not
			' inherit them from the previous pass. The final block clears them again.
			qmmx = 0
			qmmx1 = 0
			qmmx11 = 0
			dddlll()
			' The bar counts start from zero, so counts left by an earlier run cannot leak into
			' the moment passes.
			qrkn = 0
			qrkv = 0
			' From here on, a runtime error jumps to L12, which shows the message and then puts
			' back the saved checkboxes and Text1 fields. The rest of the restore block at label
			' 56 is skipped on that path.
			On Error GoTo L12
			' Text5 is given OLE colour 14737632 before any pass. A later value of 255 on it is
			' what every stage below tests for to stop.
			Text5.BackColor = System.Drawing.ColorTranslator.FromOle(CType(14737632, Integer))
			ksdhf()
			' With both stages off there is nothing to calculate. This Exit Sub is reached before
			' any of the saved checkboxes or Text1 fields have been changed.
			If snnnf = 0 And sbasl = 0 Then MsgBox("Расчет на поперечную силу и момент отключены пользователем !", MsgBoxStyle.Information, "Расчет") : Exit Sub

			keeer = 0
			Text5.Text = ""
			' krnss stays 1 while the design runs. It is reset to 0 both in the final block and in
			' the error handler.
			krnss = 1
			Text1.Item(2).Visible = True

			' With bending disabled, the progress bar is set to 3 and control goes straight to the
			' shear stage at label 405.
			If snnnf = 0 Then Pb2.Value = 3 : Exit Do
			' Shear, the alternative-calculation box and the deflection box are switched off, so
			' the cmdrasch_Click calls below do bending only. Their saved states come back at
			' label 56.
			efr.Checked = False
			mnvrprt.Checked = False
			mn_progib(0).Checked = False
			' Each pass of this inner loop handles a moment of one sign. It starts with the
			' negative moment when there is one (itrm = 1, krpsh = 1, obmen called) and with the
			' positive moment otherwise (itrm = 2).
			Do
927:
				' Magnitudes below 1e-5 are snapped to zero. This also means a nonzero qrmmax1
				' becomes at least 1 after it is scaled by 100000 and rounded below, so the ratio
				' written to Text1(28) never divides by a rounded zero.
				If Math.Abs(qrmmax1) * 100000.0# < 1.0# Then qrmmax1 = 0.0#
				If Math.Abs(qrmmax3) * 100000.0# < 1.0# Then qrmmax3 = 0.0#
				If Math.Abs(qrmmax1) > 0.0# Then '4 - если есть отрицательный момент
					itrm = 1
					' Text1(17) receives the moment magnitude scaled by 100000 and rounded to an
					' integer. Text1(28) then gets (M - qrmmaxcrc3) / M; for example, M = 250000
					' with qrmmaxcrc3 = 50000 gives 0.8.
					Text1.Item(17).Text = Format(Math.Abs(qrmmax1) * 100000.0#, "0")
					qrmmaxcrc3 = qrmmaxcrc1
					Text1.Item(28).Text = Format(((Val(Text1.Item(17).Text) - qrmmaxcrc3) / Val(Text1.Item(17).Text)), "0.0##############")
					azzzs = Text1.Item(28).Text
					' A ratio of exactly zero is replaced by 0.00000001, so Text1(28) never
					' carries 0 into a pass. The same guard follows every place where the ratio is
					' recomputed.
					If Val(Text1.Item(28).Text) = 0 Then Text1.Item(28).Text = "0.00000001"
					' When the alternative-calculation box was checked at the start, the moment
					' and its ratio are kept in qmmx1_1 and qmmx11_1. The block after label 566
					' and the single-face rerun before rastre read them back.
					If sostr = -1 Then
						azzzs = Text1.Item(28).Text
						qmmx1_1 = CDbl(Format(Math.Abs(qrmmax1) * 100000.0#, "0"))
						qmmx11_1 = Text1.Item(28).Text
					End If
					'5 - если есть отрицательный момент
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем расчет на отрицательное значение момента***" & vbCrLf

					Text5.Text = Text5.Text & vbCrLf & "***Выполняем расчет на отрицательное значение момента***" & vbCrLf
					' Setting krpsh = 1 and calling obmen marks the negative-moment arrangement
					' for cmdrasch_Click. krpsh is set back to 0 after the loop.
					krpsh = 1
					obmen()
					Label13(0).Text = "> Расчет на отрицательное значение момента " & stro
					Label13(0).Refresh()
				Else
					itrm = 2
					Text1.Item(17).Text = Format(qrmmax3 * 100000.0#, "0")

					If sostr = -1 Then
						qmmx1_1 = CDbl(Format(qrmmax3 * 100000.0#, "0"))
						' In this branch qmmx11_1 copies Text1(28) before the ratio for the
						' positive moment is written into it. The positive moment itself is taken
						' with its sign, not its absolute value.
						qmmx11_1 = Text1.Item(28).Text
					End If
					qrmmaxcrc3 = qrmmaxcrc2
					Text1.Item(28).Text = Format(((Val(Text1.Item(17).Text) - qrmmaxcrc3) / Val(Text1.Item(17).Text)), "0.0##############")

					If Val(Text1.Item(28).Text) = 0 Then Text1.Item(28).Text = "0.00000001"

					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем расчет на положительное значение момента***" & vbCrLf

					Text5.Text = Text5.Text & vbCrLf & "***Выполняем расчет на положительное значение момента***" & vbCrLf
					Label13(0).Text = "> Расчет на положительное значение момента " & stro
					Label13(0).Refresh()

				End If
				' qrx10 is reset on every pass. It keeps a nonzero value only when the moment is
				' purely positive, where it is set from qrx before the outer loop is left; the
				' final block copies it back into qrx.
				kchzs = 1
				qrx10 = 0#
				' When the moment has only one sign and the alternative-calculation box was
				' checked at the start, that box is turned back on for this pass. The deflection
				' box is also turned on if it was checked at the start.
				If (qrmmax1 = 0# Or qrmmax3 = 0#) And sostr = -1 Then
					mnvrprt.Checked = True
					If i105 = -1 Then mn_progib(0).Checked = True
				End If
				cmdrasch_Click(cmdrasch(1), New System.EventArgs())
				' This is the repeat test for the single-sign case. VB's And binds tighter than
				' Or, so Text25 counts only together with hrthdcd, while Text23 or Text24 at
				' colour 255 count on their own. A rerun also needs ergr checked, plus either
				' Text5 not at 255 with kpod = 0, or itext5 = 0 with kpod = 1. Before rerunning,
				' the Text5 log and the Form3 report are reset and obmen re-applies the negative
				' arrangement.
				If (qrmmax1 = 0# Or qrmmax3 = 0#) And sostr = -1 And (System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = 255 And hrthdcd.Checked) And ((System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 And kpod = 0) Or (itext5 = 0 And kpod = 1)) And ergr.Checked Then
					Text5.Text = ""
					Form3.R1.Text = sfrm3
					If itrm = 1 Then
						obmen()
					End If
				Else
					Exit Do
				End If
			Loop
			' kprov = 1 ends the bending stage at once, calling obmen first when a negative moment
			' exists.
			krpsh = 0 '4 - если есть значение отрицательного момента расчет на положительный момент
			If kprov = 1 Then
				If Math.Abs(qrmmax1) > 0.0# Then
					obmen()
				End If
				Exit Do
			End If
			' A purely positive moment needs no second pass, and qrx is kept in qrx10 for the
			' final block. A purely negative one (qrmmax3 = 0) is finished by uwuye instead.
			If qrmmax1 = 0.0# Then
				qrx10 = qrx
				Exit Do
			End If

			If qrmmax3 = 0.0# Then
				uwuye()
				Exit Do
			End If
			' Both signs are present, so the first pass's results are saved before the second pass
			' overwrites them. Text3, Text4 and Text6 are read once after Command3_Click
			' (dr1..dr3) and once after Command5_Click (dl1..dl3). Later these copies are written
			' back after the opposite command; for example, dr is restored after Command5_Click.
			mnvrprt.Checked = False
			Command3_Click(Command3, New System.EventArgs())

			dr3 = Text3.Text
			dr2 = Text4.Text
			dr1 = Text6.Text
			Command5_Click(Command5, New System.EventArgs())

			dl3 = Text3.Text
			dl2 = Text4.Text
			dl1 = Text6.Text

			' The first pass's bar data is saved here: kchs/kchr as chsm/chrm, the top diameter,
			' count and spacing as dvm/kvm1/shvm, and the bottom ones as dnm/knm1/shnm. These are
			' the candidates the second pass is compared against.
			chsm = kchs
			chrm = kchr
			dvm = qrdv
			kvm1 = qrkv
			shvm = qrshv1

			dnm = qrdn
			knm1 = qrkn
			shnm = qrshn1

			' A zero qrmmax1 has already left the loop above, so with a nonzero qrmmax1 the
			' negative pass ran first. This branch sets up the positive one, with itrm = 2 and the
			' ratio based on qrmmaxcrc2.
			If Math.Abs(qrmmax1) > 0.0# Then
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем расчет на положительное значение момента***" & vbCrLf
				Text5.Text = Text5.Text & vbCrLf & "***Выполняем расчет на положительное значение момента***" & vbCrLf
				itrm = 2
				Text1.Item(17).Text = Format(qrmmax3 * 100000.0#, "0")
				qrmmaxcrc3 = qrmmaxcrc2
				Text1.Item(28).Text = Format(((Val(Text1.Item(17).Text) - qrmmaxcrc3) / Val(Text1.Item(17).Text)), "0.0##############")

				If Val(Text1.Item(28).Text) = 0 Then Text1.Item(28).Text = "0.00000001"
				Label13(0).Text = "> Расчет на положительное значение момента " & stro
				Label13(0).Refresh()

				Pb2.Value = 2
			Else
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем расчет на отрицательное значение момента***" & vbCrLf

				Text5.Text = Text5.Text & vbCrLf & "***Выполняем расчет на отрицательное значение момента***" & vbCrLf
				itrm = 1
				Text1.Item(17).Text = Format(Math.Abs(qrmmax1) * 100000.0#, "0")
				qrmmaxcrc3 = qrmmaxcrc1
				Text1.Item(28).Text = Format(((Val(Text1.Item(17).Text) - qrmmaxcrc3) / Val(Text1.Item(17).Text)), "0.0##############")

				If Val(Text1.Item(28).Text) = 0 Then Text1.Item(28).Text = "0.00000001"
				Label13(0).Text = "> Расчет на отрицательное значение момента " & stro
				Label13(0).Refresh()
				Pb2.Value = 2

				krpsh = 1
			End If
			' The first three characters of Text8(0) and Text8(1) are dropped. A text shorter than
			' three characters gives Right a negative length, which raises an error that lands in
			' L12.
			s80 = Text8.Item(0).Text
			s81 = Text8.Item(1).Text
			s80 = VB.Right(s80, Len(s80) - 3)
			s81 = VB.Right(s81, Len(s81) - 3)
			sarz = ""
			' This branch needs arz checked, ksst reading zero and ergr checked. The rebar boxes
			' are then filled for the time being with the first pass's bottom count and spacing,
			' and the user's texts are kept in sarz1..sarz4 for the block after label 566. Val
			' reads only the leading number of each box's text.
			If arz.Checked And Val(ksst.Text) = 0 And ergr.Checked Then
				sarz = "yes"
				sarz1 = krst.Text
				sarz2 = ksst.Text
				sarz3 = shp1.Text
				sarz4 = shp.Text
				shp1.Text = Format(qrshn1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
				shp.Text = Format(qrshn1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
				ksst.Text = Format(qrkn, "0") & " - Количество верхних стержней (0-произвольно)"
				krst.Text = Format(qrkn, "0") & " - Количество нижних стержней (0-произвольно)"
			End If

			' With ergr checked, kchs and kchr are both set to -1 before obmen. Otherwise obmen
			' runs on the current values.
			If ergr.Checked Then
				kchs = -1
				kchr = -1
				obmen()
			Else
				obmen()
			End If
			cmdrasch_Click(cmdrasch(1), New System.EventArgs())

			krpsh = 0
			If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then
				'4 - если есть значение отрицательного момента расчет на положительный момент
				If (qrdv * qrkv) < (dnm * knm1) Then
					sys9 = sys8
					Command5_Click(Command5, New System.EventArgs())
					Text3.Text = dr3
					Text4.Text = dr2
					Text6.Text = dr1
					kchs = chrm
					qrdv = dnm
					qrkv = knm1
					qrshv1 = shnm
					Option6.Checked = True
					kop3 = 1
					Option3(kchs).Checked = True
					kop3 = 0
				End If
				'6 - если есть значение положительного момента расчет на отрицательный момент
				If (qrdn * qrkn) < (dvm * kvm1) Then
					Command3_Click(Command3, New System.EventArgs())
					Text3.Text = dl3
					Text4.Text = dl2
					Text6.Text = dl1
					kchr = chsm
					qrdn = dvm
					qrkn = kvm1
					qrshn1 = shvm
					Option6.Checked = True
					kop3 = 1
					Option3(kchr).Checked = True
					kop3 = 0
				End If
			End If
			'7 - если есть положительный момент
566:
			' This undoes the temporary rebar texts from the arz branch. In the negative-first
			' case they go back crossed: krst from sarz2, ksst from sarz1, shp1 from sarz4 and shp
			' from sarz3. In the other case they go back straight, after obmen and a swap of the
			' top and bottom results.
			If Math.Abs(qrmmax1) > 0.0# Then 'отрицательный момент
				If sarz <> "" Then
					krst.Text = sarz2
					ksst.Text = sarz1
					shp1.Text = sarz4
					shp.Text = sarz3
					sarz = ""
				End If
			Else 'положительный момент
				' The top and bottom results (bar choice, diameter, count and spacing) are
				' exchanged through the temporaries chrmb and q.
				obmen()
				chrmb = kchs
				kchs = kchr
				kchr = chrmb
				q = qrdv
				qrdv = qrdn
				qrdn = q

				q = qrkv
				qrkv = qrkn
				qrkn = q

				q = qrshv1
				qrshv1 = qrshn1
				qrshn1 = q

				If sarz <> "" Then
					krst.Text = sarz1
					ksst.Text = sarz2
					shp1.Text = sarz3
					shp.Text = sarz4
					sarz = ""
				End If
			End If
			' This runs only when the alternative-calculation box was checked at the start. If the
			' negative magnitude is at least the positive one, qmmx1 and qmmx11 receive the
			' positive moment and the ratio currently in Text1(28). Otherwise they receive the
			' signed negative moment and the ratio saved in qmmx11_1.
			If sostr = -1 Then
				qmmx = qm
				If Math.Abs(qrmmax1) >= qrmmax3 Then
					qmmx1 = qrmmax3 * 100000.0#
					qmmx11 = Val(Text1.Item(28).Text)
					qrmmaxcrc3 = qrmmaxcrc2
				Else
					qmmx1 = qrmmax1 * 100000.0#
					qmmx11 = Val(qmmx11_1)
					qrmmaxcrc3 = qrmmaxcrc1
				End If
			End If
			'8 - если поставлены отрицательный и положительный моменты 

			If kot = 1 And qrkv <> 0.0# Then Form3.R1.Text = Form3.R1.Text & "Окончательно принимаем верхнюю арматуру диаметром: " & Format(qrdv * 10.0#, "0") & "мм - " & Format(qrkv, "0") & "шт." & vbCrLf
			' The report lines give each diameter multiplied by 10 together with its count. A face
			' with a zero count writes no line.
			If kot = 1 And qrkn <> 0.0# Then Form3.R1.Text = Form3.R1.Text & "Окончательно принимаем нижнюю арматуру диаметром: " & Format(qrdn * 10.0#, "0") & "мм - " & Format(qrkn, "0") & "шт." & vbCrLf

			s80_ = s80
			s81_ = s81
			kfc()
			' The final strength check on the governing moment runs only when both faces got bars
			' and Text5 is not at 255. The sign with the larger magnitude governs, and a tie goes
			' to the negative moment.
			If qrkn > 0.0# And qrkv > 0.0# And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then

				If Math.Abs(qrmmax1) >= qrmmax3 Then
					' When the negative moment governs, the current texts are captured (dr after
					' Command5_Click, dl after Command3_Click) and the user's rebar texts are
					' saved in sarz1..sarz4. The boxes are then filled with the found counts and
					' spacings, kchs/kchr are swapped, obmen_dvut is called and
					' Text1(20)/Text1(25) are exchanged. The matching branch after the check
					' reverses each of these changes.
					itrm = 1
					Text1.Item(17).Text = Format(Math.Abs(qrmmax1) * 100000.0#, "0")
					qrmmaxcrc3 = qrmmaxcrc1
					Text1.Item(28).Text = Format(((Val(Text1.Item(17).Text) - qrmmaxcrc3) / Val(Text1.Item(17).Text)), "0.0##############")

					If Val(Text1.Item(28).Text) = 0 Then Text1.Item(28).Text = "0.00000001"
					Command5_Click(Command5, New System.EventArgs())

					dr3 = Text3.Text
					dr2 = Text4.Text
					dr1 = Text6.Text
					Command3_Click(Command3, New System.EventArgs())

					dl3 = Text3.Text
					dl2 = Text4.Text
					dl1 = Text6.Text
					chsm = kchs
					chrm = kchr
					sarz1 = krst.Text
					sarz2 = ksst.Text
					sarz3 = shp1.Text
					sarz4 = shp.Text
					' Str puts a leading space before non-negative numbers; Val skips it when the
					' boxes are read back.
					krst.Text = Str(qrkv)
					ksst.Text = Str(qrkn)
					shp1.Text = Str(qrshn1)
					shp.Text = Str(qrshv1)
					kchs = chrm
					kchr = chsm
					obmen_dvut()
					' kkvv is 2 only while Text1(20) and Text1(25) are exchanged, using TextBox39
					' as the temporary.
					kkvv = 2
					TextBox39.Text = Text1.Item(20).Text
					Text1.Item(20).Text = Text1.Item(25).Text
					Text1.Item(25).Text = TextBox39.Text
					kkvv = 0

				Else
					' When the positive moment governs, the boxes get the counts and spacings
					' straight, without saving sarz1..sarz4 first. The restore after the check
					' therefore relies on sarmat1..sarmat4, or on sarz values left by earlier
					' branches.
					itrm = 2
					chsm = kchs
					chrm = kchr
					krst.Text = Str(qrkn)
					ksst.Text = Str(qrkv)
					shp1.Text = Str(qrshv1)
					shp.Text = Str(qrshn1)
					Command5_Click(Command5, New System.EventArgs())

					dr3 = Text3.Text
					dr2 = Text4.Text
					dr1 = Text6.Text
					Command3_Click(Command3, New System.EventArgs())

					dl3 = Text3.Text
					dl2 = Text4.Text
					dl1 = Text6.Text

				End If

				' textBox39s also serves as a marker. It holds the Text5 log only when this check
				' ran, and the restore block at 418 runs only when it is not empty.
				textBox39s = ""
				' errtg's state before the check is kept in kerrtg, and hkdj's in sh32 (1 when
				' unchecked). errtg_Click is invoked when errtg is unchecked, and the block at 418
				' uses both saved values to decide whether to call ergr_Click and hkdj_Click
				' afterwards.
				kerrtg = CShort(errtg.Checked)
				textBox39s = Text5.Text
				If b_otchet = False Then MsgBox("Критическая ошибка", MsgBoxStyle.Critical, "Критическое сообщение")

				If hkdj.Checked = False Then
					sh32 = 1
				Else
					sh32 = 0
				End If
				If errtg.Checked = False Then errtg_Click(errtg, New System.EventArgs())

				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем окончательную проверку прочности на МАХ момент***" & vbCrLf

				Text5.Text = Text5.Text & vbCrLf & "***Итоговая проверка прочности на МАХ момент***" & vbCrLf
				Label13(0).Text = "> Итоговая проверка на момент " & stro
				Label13(0).Refresh()
				Pb2.Value = 3

				' The alternative-calculation and deflection boxes are turned back on for this
				' final check when they were checked at the start. krpsh is 1 only during the
				' cmdrasch_Click call.
				If sostr = -1 Then
					mnvrprt.Checked = True
					If i105 = -1 Then mn_progib(0).Checked = True
				End If
				qmmx = 0
				krpsh = 1
				cmdrasch_Click(cmdrasch(1), New System.EventArgs())

				krpsh = 0
			End If
			' This block reverses the changes made for the final check. When errtg had been
			' unchecked, ergr_Click runs. hkdj_Click runs only if hkdj was unchecked at the start
			' but is checked now. kerrtg is then set to 3.
			If textBox39s <> "" Then
				If kerrtg = 0 Then
					ergr_Click(ergr, New System.EventArgs())
					If sh32 = 1 And hkdj.Checked Then sh32 = 0 : hkdj_Click(hkdj, New System.EventArgs())

					kchs = chsm
					kchr = chrm
				End If
				kerrtg = 3
				' When the negative moment governed, the code restores the bar choices and
				' captured texts, then the rebar boxes. The boxes get the user's original texts
				' when krst was not empty at the start, otherwise sarz1..sarz4. Finally
				' obmen_dvut, the Text1(20)/Text1(25) exchange and the top/bottom result swap undo
				' the steps taken before the check.
				If Math.Abs(qrmmax1) >= qrmmax3 Then

					kchs = chsm
					kchr = chrm
					Command5_Click(Command5, New System.EventArgs())
					Text3.Text = dr3
					Text4.Text = dr2
					Text6.Text = dr1
					sys9 = sys8
					Command3_Click(Command3, New System.EventArgs())
					Text3.Text = dl3
					Text4.Text = dl2
					Text6.Text = dl1
					If sarmat1_ras = "" Then
						krst.Text = sarz1
						ksst.Text = sarz2
						shp1.Text = sarz3
						shp.Text = sarz4
					Else
						krst.Text = sarmat1_ras
						ksst.Text = sarmat2_ras
						shp1.Text = sarmat3_ras
						shp.Text = sarmat4_ras
					End If

					obmen_dvut()

					kkvv = 2
					TextBox39.Text = Text1.Item(20).Text
					Text1.Item(20).Text = Text1.Item(25).Text
					Text1.Item(25).Text = TextBox39.Text
					kkvv = 0

					q = qrdv
					qrdv = qrdn
					qrdn = q

					q = qrkv
					qrkv = qrkn
					qrkn = q

					q = qrshv1
					qrshv1 = qrshn1
					qrshn1 = q
				Else
					If sarmat1_ras = "" Then
						krst.Text = sarz1
						ksst.Text = sarz2
						shp1.Text = sarz3
						shp.Text = sarz4
					Else
						krst.Text = sarmat1_ras
						ksst.Text = sarmat2_ras
						shp1.Text = sarmat3_ras
						shp.Text = sarmat4_ras
					End If

					Command5_Click(Command5, New System.EventArgs())
					Text3.Text = dr3
					Text4.Text = dr2
					Text6.Text = dr1
					sys9 = sys8
					Command3_Click(Command3, New System.EventArgs())
					Text3.Text = dl3
					Text4.Text = dl2
					Text6.Text = dl1
				End If
				textBox39s = ""
				' qh0 is derived as qh minus the Text1(20) value, after all exchanges have been
				' undone.
				qh0 = qh - Val(Text1.Item(20).Text)
			End If
			' This runs when a face got no bars, the alternative-calculation box was checked,
			' Text23 still has colour 14737632, Text5 is not at 255 and kpod = 0; rastre then runs
			' on the single-face result. With both counts zero, itrm ends as 1 because the qrkn
			' test comes second.
			If (qrkn = 0.0# Or qrkv = 0.0#) And sostr = -1 And System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 14737632 And (System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 And kpod = 0) Then
				If qrkv = 0.0# Then
					itrm = 2
				End If

				If qrkn = 0.0# Then
					itrm = 1
				End If
				qrmmaxcrc3 = qrmmaxcrc2

				' For the negative face, the layout is swapped (obmen plus a diameter and count
				' swap). qm and Text1(28) are set from the moment and ratio saved during the inner
				' loop. After rastre the same swap is reversed and qmmx1_1 is cleared.
				If itrm = 1 Then
					qrmmaxcrc3 = qrmmaxcrc1
					obmen()

					q = qrdv
					qrdv = qrdn
					qrdn = q

					q = qrkv
					qrkv = qrkn
					qrkn = q
					qm = qmmx1_1
					Text1.Item(28).Text = qmmx11_1
					If Val(Text1.Item(28).Text) = 0 Then Text1.Item(28).Text = "0.00000001"
				End If
				If i105 = -1 Then mn_progib(0).Checked = True

				rastre()
				If itrm = 1 Then
					q = qrdv
					qrdv = qrdn
					qrdn = q

					q = qrkv
					qrkv = qrkn
					qrkn = q
					qmmx1_1 = 0
					obmen()
				End If

			End If
			' This is the crack or deflection recalculation, using the same colour test as the
			' inner loop. stro labels the next pass: the crack text when Text23 or Text24 is at
			' 255, and the deflection text only when neither is but Text25 is, with hrthdcd
			' checked. The Form3 report is reset to sfrm3 and the outer loop runs again.
			If (sostr = -1 And (System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = 255 And hrthdcd.Checked)) And ((System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 And kpod = 0) Or (itext5 = 0 And kpod = 1)) And ergr.Checked Then 'пересчет по трещине
				If System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = 255 Then stro = "(пересчет по трещине)"
				If System.Drawing.ColorTranslator.ToOle(Text23.BackColor) <> 255 And System.Drawing.ColorTranslator.ToOle(Text24.BackColor) <> 255 And System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = 255 And hrthdcd.Checked Then stro = "(пересчет по прогибу)"
				Form3.R1.Text = sfrm3
			Else
				Exit Do
			End If
		Loop

405:
		' The shear stage always starts with the alternative-calculation box unchecked.
		mnvrprt.Checked = False
		If sbasl <> 0 Then
			spop = " "
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "***Расчет на поперечную силу***" & vbCrLf
			' The bending results and the displayed texts are saved here and all written back at
			' label 555. Every shear case below calls cmdrasch_Click again and overwrites them.
			sh33 = qrdv
			sh331 = qrdn
			sh332 = qrkv
			sh333 = qrkn
			sh334 = qrshv1
			sh335 = qrshn1
			sh336 = kchs
			sh337 = kchr

			Command5_Click(Command5, New System.EventArgs())
			sh33_ras = Text3.Text
			sh331_ras = Text4.Text
			sh332_ras = Text6.Text

			Command3_Click(Command3, New System.EventArgs())
			sh33_ras1 = Text3.Text
			sh331_ras1 = Text4.Text
			sh332_ras1 = Text6.Text

			chehk = Text8.Item(1).Text
			chehk1 = Text8.Item(0).Text
			sfco = Text23.Text
			sfco1 = Text24.Text
			sfco2 = Text25.Text
			' The colours of the bending result fields are copied onto Text7 items 30 to 34 before
			' the shear cases run.
			Text7.Item(30).BackColor = Text8.Item(0).BackColor
			Text7.Item(31).BackColor = Text8.Item(1).BackColor
			Text7.Item(32).BackColor = Text23.BackColor
			Text7.Item(33).BackColor = Text24.BackColor
			_Text7_34.BackColor = Text25.BackColor

			' Bending is switched off and shear on for the cmdrasch_Click calls. Text1(16) gets
			' the support shear times 1000, from qrmax1, or from qrmax2 when Option7(6) is
			' checked. sovrez records which one (1 or 2), and later selects irq.
			qpril = Val(Text1.Item(2).Text)
			dfr.Checked = False
			efr.Checked = True
			Text1.Item(16).Text = Format(Math.Abs(qrmax1) * 1000.0#, "0")
			sovrez = 1
			If Option7(6).Checked Then Text1.Item(16).Text = Format(Math.Abs(qrmax2) * 1000.0#, "0") : sovrez = 2

			m_clh0()
			' This scans the force rows of MS1, skipping row 0 and the last row, for the largest
			' combined shear inside the allowed zone. The result is stored in Text1(26).
			MS1.Col = 2

			For j = 1 To MS1.Rows - 2

				MS2.Row = j
				MS1.Row = j
				MS2.Col = 0
				qb = Val(MS2.Text)
				MS2.Col = 1

				qb1 = Val(MS2.Text)

				' The two MS2 values of a row are combined. Opposite signs add their magnitudes
				' and take the sign of the larger: 3 and -5 give -8. Same signs, or one zero, keep
				' the larger value: 2 and 7 give 7, and 0 and -4 give -4. With equal magnitudes
				' the second test wins, so qb1 decides; two zeros give 0.
				If Math.Sign(qb) + Math.Sign(qb1) = 0 Then
					qprip = Math.Abs(qb) + Math.Abs(qb1)
					If Math.Abs(qb) >= Math.Abs(qb1) Then
						qprip = qprip * Math.Sign(qb)
					End If
					If Math.Abs(qb1) >= Math.Abs(qb) Then
						qprip = qprip * Math.Sign(qb1)
					End If
				Else
					If Math.Abs(qb) >= Math.Abs(qb1) Then
						qprip = qb
					End If
					If Math.Abs(qb1) >= Math.Abs(qb) Then
						qprip = qb1
					End If
				End If

				qb = Val(MS1.Text)
				' With iop9 = 6 the position is measured from the other end, so qb becomes qpril -
				' qb.
				If iop9 = 6 Then qb = qpril - qb
				' With _Toolbar3_Button6 unchecked, only forces strictly between qhh1 and qpril -
				' qhh1 count; with it checked, only the lower bound applies. Text1(26) only ever
				' grows here, so it ends at the largest qualifying magnitude.
				If _Toolbar3_Button6.Checked = False Then

					If Math.Abs(qprip) > Val(Text1.Item(26).Text) And qhh1 < qb And qb < (qpril - qhh1) Then
						Text1.Item(26).Text = Format(Math.Abs(qprip), "0")
					End If
				Else
					If Math.Abs(qprip) > Val(Text1.Item(26).Text) And qhh1 < qb Then
						Text1.Item(26).Text = Format(Math.Abs(qprip), "0")
					End If
				End If
			Next j

			Op6(0).Checked = True

			If Option7(6).Checked And MS1.Rows > 2 Then
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем расчет на сосредоточенный силы, приближенные к опоре справа***" & vbCrLf
				Text5.Text = Text5.Text & vbCrLf & "***Выполняем расчет на сосредоточенный силы, приближенные к опоре справа***" & vbCrLf
			ElseIf MS1.Rows > 2 Then
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "***Выполняем расчет на сосредоточенный силы, приближенные к опоре слева***" & vbCrLf
				Text5.Text = Text5.Text & vbCrLf & "***Выполняем расчет на сосредоточенный силы, приближенные к опоре слева***" & vbCrLf
			End If
414:
			' qsos1 tracks the largest qsw1 found by any shear case. Together with sqsw, qswh0,
			' sqsws and iqsw, it records the governing case for the final shear run after label
			' 415.
			qsos1 = 0
			jkskw = 0
			jkskw1 = 0
			skskw1 = Text8.Item(2).Text
			iikhk = False
			' With more than one force row, d holds each row's force, position and third column.
			' Rows at the same position are merged: a later row's force is added to the first such
			' row and its position is negated, so the loops below skip it. For example, forces 2
			' and 3 both at 1.5 give 5 at 1.5 and a skipped row at -1.5. Three rows at one
			' position all collapse into the first, and a row whose position is negative in the
			' grid is skipped as well.
			If MS1.Rows > 3 Then
				iikhk = True
				ReDim d(MS1.Rows - 2, 3)

				For j = 1 To MS1.Rows - 2
					MS1.Row = j
					MS1.Col = 1
					d(j, 1) = Val(MS1.Text)
					MS1.Col = 2
					d(j, 2) = Val(MS1.Text)
					MS1.Col = 3
					d(j, 3) = Val(MS1.Text)
				Next j

				For j = 1 To MS1.Rows - 3
					For jl1 = j + 1 To MS1.Rows - 2
						If d(j, 2) >= 0 And d(j, 2) = d(jl1, 2) Then
							d(jl1, 2) = -1 * d(jl1, 2)
							d(j, 1) = d(j, 1) + d(jl1, 1)
						End If
					Next jl1
				Next j

			End If


			' A single force row needs no merging; only its force is loaded, and iikhk stays False
			' so no row is skipped.
			If MS1.Rows = 3 Then
				ReDim d(1, 3)
				MS1.Row = 1
				MS1.Col = 1
				d(1, 1) = Val(MS1.Text)
			End If

			' In the left-support pass, each force that is not skipped becomes a shear case. Each
			' case writes Text1(27) as distance/shear and makes one cmdrasch_Click call.
			For j = 1 To MS1.Rows - 2
				If (iikhk And d(j, 2) < 0) Then
				Else

					MS1.Col = 1

					MS1.Row = j
					MS2.Row = j
					Label13(0).Text = "> Расчет на силу №" & Str(j) & " опора слева"
					Label13(0).Refresh()
					Pb2.Value = Pb2.Value + 1
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "СИЛА №" & Str(j) & " (" & Format(d(j, 1), "0.0##") & "т)" & vbCrLf
					Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Сила №" & Str(j) & " (" & Format(d(j, 1), "0.0##") & "т)" & vbCrLf
					' h0 is Text1(0) less Text1(20)/100 for a positive force, or less
					' Text1(25)/100 for a negative one.
					If d(j, 1) > 0 Then
						qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(20).Text) / 100.0#
					Else
						qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(25).Text) / 100.0#
					End If
					MS1.Col = 2

					MS2.Col = 0
					qb = Val(MS2.Text)
					MS2.Col = 1
					qb1 = Val(MS2.Text)
					If Math.Sign(qb) + Math.Sign(qb1) = 0 Then


						qprip = Math.Abs(qb) + Math.Abs(qb1)
						If Math.Abs(qb) >= Math.Abs(qb1) Then
							qprip = qprip * Math.Sign(qb)
						End If
						If Math.Abs(qb1) >= Math.Abs(qb) Then
							qprip = qprip * Math.Sign(qb1)
						End If

					Else
						If Math.Abs(qb) >= Math.Abs(qb1) Then
							qprip = qb
						End If
						If Math.Abs(qb1) >= Math.Abs(qb) Then
							qprip = qb1
						End If
					End If
					MS1.Col = 2
					' ijj45 is cleared before jj45. A value of 1 afterwards skips this force, and
					' no case is produced for it.
					ijj45 = 0
					qpril45 = qpril

					jj45()

					If ijj45 = 1 Then GoTo 76

					qb = Val(MS1.Text)
					If iop9 = 6 Then qb = qpril - qb

					' Text1(27) is written as position × 100 and the shear magnitude, separated by
					' '/', with any comma decimal separator replaced by a dot. For example, qb =
					' 1.25 and qprip = -3400 give 125.0/3400.
					sfco3 = Format(qb * 100.0#, "0.0") & "/" & Format(Math.Abs(qprip), "0")
					sfco3 = Replace(sfco3, ",", ".")
					Text1.Item(27).Text = sfco3

					' For a negative shear, Text1(20) and Text1(25) are exchanged before the call
					' and exchanged back right after it, so each case leaves them as it found
					' them.
					If qprip < 0 Then
						TextBox39.Text = Text1.Item(20).Text
						Text1.Item(20).Text = Text1.Item(25).Text
						Text1.Item(25).Text = TextBox39.Text
					End If

					' Each case first clears qsw1, so only this case's result is compared below,
					' and qpri3 takes the left-support value qpri1. kazk is 1 only during the
					' call, and the bar counts are reset to the saved bending counts so every case
					' starts from the same arrangement.
					qsw1 = 0
					qpri3 = qpri1
					qcmb1 = 0
					kazk = 1
					qrkv = sh332
					qrkn = sh333
					cmdrasch_Click(cmdrasch(1), New System.EventArgs())


					kazk = 0

					If qprip < 0 Then
						TextBox39.Text = Text1.Item(20).Text
						Text1.Item(20).Text = Text1.Item(25).Text
						Text1.Item(25).Text = TextBox39.Text
					End If

					' A failed case, or kprov = 1, ends the shear stage. Control goes to label
					' 555, which restores the bending results.
					If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or kprov = 1 Then GoTo 555

					' This keeps the governing case: the largest qsw1 so far, with its Text1(27)
					' string, h0, side and case number (here the force index).
					If qsos1 < qsw1 Then
						sqsw = Text1.Item(27).Text
						qsos1 = qsw1
						qswh0 = qh0
						sqsws = "слева"
						iqsw = j
					End If
					sub_3985()
3986:
					Label13(0).Text = "> Расчет на силу №" & Str(j) & " опора слева - на С1"
					Label13(0).Refresh()
					Pb2.Value = (Pb2.Value) + 1
					' When the case returned a nonzero qcmb1, the force is rechecked at that
					' distance, using qcmb1/100 as qtrans. A position at or beyond qpril is
					' skipped via label 88, which still clears qtrans and qcmb1.
					If qcmb1 <> 0 Then
						If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "ПЕРЕСЧЕТ НА ЗНАЧЕНИЕ С1 " & vbCrLf

						Text5.Text = Text5.Text & vbCrLf & "Пересчет на значение С1" & vbCrLf
						qtrans = qcmb1 / 100.0#
						If qtrans >= qpril Then GoTo 88

						iqtrans = 1

						' risq runs with iqtrans = 1 and leaves the shear at that point in
						' qtrans1. That value is used in the Text1(27) string and in the report.
						risq()

						iqtrans = 0

						' The decimal comma is replaced by hand: qcmb1 = 87.5, formatted as 87,5,
						' becomes 87.5.
						azzzs = Format(qcmb1, "0.0")
						k9 = InStr(1, azzzs, ",", 1)
						If k9 > 0 Then azzzs = VB.Left(azzzs, k9 - 1) & "." & VB.Right(azzzs, Len(azzzs) - k9)
						Text1.Item(27).Text = azzzs & "/" & Format(Math.Abs(qtrans1 * 1000.0#), "0")

						If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Значение поперечной силы на расстоянии С1 от опоры Q = " & Format(Math.Abs(qtrans1) * 1000.0#, "0") & "кг" & vbCrLf
						If qtrans1 < 0 Then
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						End If

						qsw1 = 0
						qpri3 = qpri1
						' irejrpl, like kazk, is 1 only for the duration of this C1 call.
						irejrpl = 1
						kazk = 1
						qrkv = sh332
						qrkn = sh333
						cmdrasch_Click(cmdrasch(1), New System.EventArgs())


						kazk = 0
						irejrpl = 0
						If qtrans1 < 0 Then
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						End If

						If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555

						If qsos1 < qsw1 Then
							sqsw = Text1.Item(27).Text
							qsos1 = qsw1
							qswh0 = qh0
							sqsws = "слева"
							iqsw = j
						End If
						sub_3985()
3987:
88:
						qtrans = 0
						qcmb1 = 0
					End If
				End If
76:
			Next j
			qrkv = sh332
			qrkn = sh333

			' q_q works on the running maximum through qsw2_trans, and qsos1 takes back whatever
			' q_q leaves there.
			qsw2_trans = qsos1

			q_q()

			qsos1 = qsw2_trans
			' The fixed-distance sections (h0, 2h0, then 3h0 or 2.4h0) and the distributed-load
			' section run only while Text5 is not at 255. Otherwise control falls through to label
			' 555.
			If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then
				Label13(0).Text = "> Расчет сечения с привязкой С=h0 опора слева"
				Label13(0).Refresh()
				Pb2.Value = (Pb2.Value) + 1

				' A section is skipped when both shear values at it are below 0.001 in magnitude.
				If Math.Abs(qrmaxv1) < 0.001 And Math.Abs(qrmaxn1) < 0.001 Then GoTo 4671

				' The section shear is picked by four tests, and later tests override earlier
				' ones. For example, v = 2, n = -5 gives -5; v = 5, n = 3 gives 5; and v = -5, n =
				' 2 gives n = 2. When n is positive and at least as large as v, and v is zero,
				' none of the tests fires and qprip keeps its previous value.
				If Math.Abs(qrmaxv1) >= Math.Abs(qrmaxn1) And qrmaxv1 >= 0 Then
					qprip = qrmaxv1
				End If
				If Math.Abs(qrmaxv1) >= Math.Abs(qrmaxn1) And qrmaxv1 < 0 Then
					qprip = qrmaxn1
				End If
				If Math.Abs(qrmaxn1) >= Math.Abs(qrmaxv1) And qrmaxn1 <= 0 Then
					qprip = qrmaxn1
				End If
				If Math.Abs(qrmaxn1) >= Math.Abs(qrmaxv1) And qrmaxn1 > 0 And qrmaxv1 <> 0.0# Then
					qprip = qrmaxv1
				End If

				' No section is checked when there is no shear or MS1 has no force rows.
				If qprip = 0 Or MS1.Rows <= 2 Then GoTo 4671

				' qhh1 is Text1(0) × 100 less Text1(20) for positive shear, or less Text1(25) for
				' negative. The section is skipped when qhh1/100 exceeds qrmmax4 or qrmmax2 by
				' more than 0.001. That skip does not apply when those values are 0 or equal to
				' qpril, or when _Toolbar3_Button6, Option7(6) or Option7(12) is checked.
				If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)
				If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)

				If qhh1 / 100 > (qrmmax4 + 0.001) And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4671
				If qhh1 / 100 > (qrmmax2 + 0.001) And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4671


				' In this single-line If, every colon-separated statement before Else belongs to
				' the negative case. So only negative shear exchanges Text1(20) and Text1(25), and
				' the matching exchange back follows the call.
				If qprip < 0 Then Text1.Item(27).Text = Str(Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0") : TextBox39.Text = Text1.Item(20).Text : Text1.Item(20).Text = Text1.Item(25).Text : Text1.Item(25).Text = TextBox39.Text Else Text1.Item(27).Text = Str(Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
				azzzs = Text1.Item(27).Text
				qsw1 = 0
				qpri3 = qpri1
				' qcmb1 is set to 1 for the fixed-distance sections, not 0 as for the force cases.
				' When one of these sections governs, iqsw is -1, -2, -3, -33 or -4 for h0, 2h0,
				' 3h0, 2.4h0 and the distributed load.
				qcmb1 = 1
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = h0 (опора слева)" & vbCrLf

				Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = h0 (опора слева)" & vbCrLf

				kazk = 1
				qrkv = sh332
				qrkn = sh333

				cmdrasch_Click(cmdrasch(1), New System.EventArgs())


				kazk = 0
				If qprip < 0 Then TextBox39.Text = Text1.Item(20).Text : Text1.Item(20).Text = Text1.Item(25).Text : Text1.Item(25).Text = TextBox39.Text
				If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or kprov = 1 Then GoTo 555

				If qsos1 < qsw1 Then
					sqsw = Text1.Item(27).Text
					qsos1 = qsw1
					qswh0 = qh0
					sqsws = "слева"
					iqsw = -1
				End If
				sub_3985()
3988:
4671:
				'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой*C=2h0
				Label13(0).Text = "> Расчет сечения с привязкой С=2*h0 опора слева"
				Label13(0).Refresh()
				Pb2.Value = Pb2.Value + 1

				' The C = 2h0 section follows the same procedure, using the *hh1 shear values and
				' twice the distance, both in the skip test and in Text1(27).
				If Math.Abs(qrmaxvhh1) < 0.001 And Math.Abs(qrmaxnhh1) < 0.001 Then GoTo 4672

				If Math.Abs(qrmaxvhh1) >= Math.Abs(qrmaxnhh1) And qrmaxvhh1 >= 0 Then
					qprip = qrmaxvhh1
				End If
				If Math.Abs(qrmaxvhh1) >= Math.Abs(qrmaxnhh1) And qrmaxvhh1 < 0 Then
					qprip = qrmaxnhh1
				End If
				If Math.Abs(qrmaxnhh1) >= Math.Abs(qrmaxvhh1) And qrmaxnhh1 <= 0 Then
					qprip = qrmaxnhh1
				End If
				If Math.Abs(qrmaxnhh1) >= Math.Abs(qrmaxvhh1) And qrmaxnhh1 > 0 And qrmaxvhh1 <> 0.0# Then
					qprip = qrmaxvhh1
				End If

				If qprip = 0 Or MS1.Rows <= 2 Then GoTo 4672

				If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)
				If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)

				If (2 * qhh1 / 100) > (qrmmax4 + 0.001) And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4672
				If (2 * qhh1 / 100) > (qrmmax2 + 0.001) And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4672

				If qprip < 0 Then Text1.Item(27).Text = Str(2 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0") : TextBox39.Text = Text1.Item(20).Text : Text1.Item(20).Text = Text1.Item(25).Text : Text1.Item(25).Text = TextBox39.Text Else Text1.Item(27).Text = Str(2 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
				qsw1 = 0
				qpri3 = qpri1
				qcmb1 = 1
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = 2*h0 (опора слева)" & vbCrLf

				Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = 2*h0 (опора слева)" & vbCrLf

				kazk = 1
				qrkv = sh332
				qrkn = sh333

				cmdrasch_Click(cmdrasch(1), New System.EventArgs())


				kazk = 0
				If qprip < 0 Then TextBox39.Text = Text1.Item(20).Text : Text1.Item(20).Text = Text1.Item(25).Text : Text1.Item(25).Text = TextBox39.Text
				If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or kprov = 1 Then GoTo 555

				If qsos1 < qsw1 Then
					sqsw = Text1.Item(27).Text
					qsos1 = qsw1
					qswh0 = qh0
					sqsws = "слева"
					iqsw = -2
				End If
				sub_3985()
3989:
4672:
				' For any Command4 caption other than Плита, the 3h0 section is checked and the
				' 2.4h0 one is skipped via GoTo 467. With that caption only the 2.4h0 section
				' runs.
				If Command4.Text <> "Плита" Then
					'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой*C=3h0
					Label13(0).Text = "> Расчет сечения с привязкой С=3*h0 опора слева"
					Label13(0).Refresh()
					Pb2.Value = ((Pb2.Value) + 1)
					If Math.Abs(qrmaxvh1) < 0.001 And Math.Abs(qrmaxnh1) < 0.001 Then GoTo 467

					If Math.Abs(qrmaxvh1) >= Math.Abs(qrmaxnh1) And qrmaxvh1 >= 0 Then
						qprip = qrmaxvh1
					End If
					If Math.Abs(qrmaxvh1) >= Math.Abs(qrmaxnh1) And qrmaxvh1 < 0 Then
						qprip = qrmaxnh1
					End If
					If Math.Abs(qrmaxnh1) >= Math.Abs(qrmaxvh1) And qrmaxnh1 <= 0 Then
						qprip = qrmaxnh1
					End If
					If Math.Abs(qrmaxnh1) >= Math.Abs(qrmaxvh1) And qrmaxnh1 > 0 And qrmaxvh1 <> 0.0# Then
						qprip = qrmaxvh1
					End If

					If qprip = 0 Or MS1.Rows <= 2 Then GoTo 467

					If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)
					If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)

					If (3 * qhh1 / 100) > (qrmmax4 + 0.001) And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 467
					If (3 * qhh1 / 100) > (qrmmax2 + 0.001) And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 467

					If qprip < 0 Then
						Text1.Item(27).Text = Str(3 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
						TextBox39.Text = Text1.Item(20).Text
						Text1.Item(20).Text = Text1.Item(25).Text
						Text1.Item(25).Text = TextBox39.Text
					Else
						Text1.Item(27).Text = Str(3 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
					End If
					qsw1 = 0
					qpri3 = qpri1
					qcmb1 = 1
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = 3*h0 (опора слева)" & vbCrLf

					Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = 3*h0 (опора слева)" & vbCrLf

					kazk = 1
					qrkv = sh332
					qrkn = sh333

					cmdrasch_Click(cmdrasch(1), New System.EventArgs())

					kazk = 0
					If qprip < 0 Then
						TextBox39.Text = Text1.Item(20).Text
						Text1.Item(20).Text = Text1.Item(25).Text
						Text1.Item(25).Text = TextBox39.Text
					End If

					If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or kprov = 1 Then GoTo 555

					If qsos1 < qsw1 Then
						sqsw = Text1.Item(27).Text
						qsos1 = qsw1
						qswh0 = qh0
						sqsws = "слева"
						iqsw = -3
					End If
					sub_3985()
3990:				GoTo 467
				End If
4455:
				'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой*C=2.4h0
				Label13(0).Text = "> Расчет сечения с привязкой С=2.4*h0 опора слева"
				Label13(0).Refresh()
				Pb2.Value = ((Pb2.Value) + 1)
				If Math.Abs(qrmaxvhhh1) < 0.001 And Math.Abs(qrmaxnhhh1) < 0.001 Then GoTo 467

				If Math.Abs(qrmaxvhhh1) >= Math.Abs(qrmaxnhhh1) And qrmaxvhhh1 >= 0 Then
					qprip = qrmaxvhhh1
				End If
				If Math.Abs(qrmaxvhhh1) >= Math.Abs(qrmaxnhhh1) And qrmaxvhhh1 < 0 Then
					qprip = qrmaxnhhh1
				End If
				If Math.Abs(qrmaxnhhh1) >= Math.Abs(qrmaxvhhh1) And qrmaxnhhh1 <= 0 Then
					qprip = qrmaxnhhh1
				End If
				If Math.Abs(qrmaxnhhh1) >= Math.Abs(qrmaxvhhh1) And qrmaxnhhh1 > 0 And qrmaxvhhh1 <> 0.0# Then
					qprip = qrmaxvhhh1
				End If

				If qprip = 0 Or MS1.Rows <= 2 Then GoTo 467

				If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)
				If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)

				If (2.4 * qhh1 / 100) > (qrmmax4 + 0.001) And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 467
				If (2.4 * qhh1 / 100) > (qrmmax2 + 0.001) And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 467

				If qprip < 0 Then
					Text1.Item(27).Text = Str(2.4 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
					TextBox39.Text = Text1.Item(20).Text
					Text1.Item(20).Text = Text1.Item(25).Text
					Text1.Item(25).Text = TextBox39.Text
				Else
					Text1.Item(27).Text = Str(2.4 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
				End If
				qsw1 = 0
				qpri3 = qpri1
				qcmb1 = 1
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = 2.4*h0 (опора слева)" & vbCrLf

				Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = 2.4*h0 (опора слева)" & vbCrLf

				kazk = 1
				qrkv = sh332
				qrkn = sh333

				cmdrasch_Click(cmdrasch(1), New System.EventArgs())

				kazk = 0
				If qprip < 0 Then
					TextBox39.Text = Text1.Item(20).Text
					Text1.Item(20).Text = Text1.Item(25).Text
					Text1.Item(25).Text = TextBox39.Text
				End If

				If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or kprov = 1 Then GoTo 555
				If qsos1 < qsw1 Then
					sqsw = Text1.Item(27).Text
					qsos1 = qsw1
					qswh0 = qh0
					sqsws = "слева"
					iqsw = -33
				End If
				sub_3985()
3991:
467:
				'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой
				Label13(0).Text = "> Расчет сечения на распределенную"
				Label13(0).Refresh()
				Pb2.Value = ((Pb2.Value) + 1)

				' For the left support's distributed load, qrtqsv sums Text10 and Text100, plus
				' npsv from psv when usv is checked. q12tm sums Text14, Text16, Text140 and
				' Text160, and q11tm sums Text1(3) and Text1(7).
				qrtqsv = Val(Text10.Text) + Val(Text100.Text)
				q12tm = Val(Text14.Text) + Val(Text16.Text) + Val(Text140.Text) + Val(Text160.Text)
				q11tm = Val(Text1.Item(3).Text) + Val(Text1.Item(7).Text)
				If usv.Checked Then ipsv = -1 : psv() : qrtqsv = qrtqsv + npsv
				iqnull = 0
				' If there is shear but no uniform load, the loads become 0.00000001 so the case
				' still runs, and iqnull adds the q=0 line to the report. Otherwise, when all
				' three sums are zero, this section is skipped to 3992.
				If (qrmax1 <> 0.0# Or qrmax2 <> 0.0#) And qrtqsv = 0 And q12tm = 0 Then
					Op6(1).Checked = True
					qrtqsv = 0.00000001
					q12tm = 0.00000001
					iqnull = 1
					Text1.Item(27).Text = "0.00000001"
				Else
					If qrtqsv = 0 And q12tm = 0 And q11tm = 0 Then GoTo 3992
					Op6(1).Checked = True
					Text1.Item(27).Text = Format(qrtqsv * 1000.0#, "0")
				End If
2345:

				qsw1 = 0
				If kot = 1 And Option7(6).Checked = False Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ НА РАСПРЕДЕЛЕННУЮ НАГРУЗКУ (опора слева)" & vbCrLf
				If kot = 1 And Option7(6).Checked = True Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ НА РАСПРЕДЕЛЕННУЮ НАГРУЗКУ (опора справа)" & vbCrLf

				Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения на распределенную нарузку" & vbCrLf
				' q1 is Text1(2) × 100, and q2 is three times (Text1(0) × 100 less Text1(20)).
				' When q2 is shorter than half of q1 (or a quarter, in the other layout), the
				' loads are weighted over q2; otherwise they are averaged over L/2 or L/4. For
				' example, q1 = 600, q2 = 150, qrtqsv = 0.5, q12tm = 2 and q11tm = 1 give 0.5 +
				' 0.25 + 0.25 = 1.0, written as 1000.
				q1 = Val(Text1.Item(2).Text) * 100
				q2 = 3 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))
				q = 0
				If (Val(Text14.Text) + Val(Text140.Text) > 0 And Tb4.Items(3).Visible = True) Or (q12tm = 0 And q11tm <> 0) Then
					If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True) Or (Option7(12).Checked = True) Then
						If q1 / 2.0# > q2 Then
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf
							If Option7(6).Checked = False Then q = qrtqsv + 0.5 * q2 / q1 * q12tm + q2 / q1 * q11tm
							If Option7(6).Checked = True Then q = qrtqsv + 0.5 * (q12tm + ((q1 - q2) / q1) * q12tm) + q2 / q1 * q11tm
						Else
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf
							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf

							If Option7(6).Checked = False Then q = qrtqsv + 0.25 * q12tm + 0.5 * q11tm
							If Option7(6).Checked = True Then q = qrtqsv + 0.75 * q12tm + 0.5 * q11tm
						End If
					Else
						If q1 / 4.0# > q2 Then
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf
							q = qrtqsv + 0.5 * q2 / q1 * q12tm + q2 / q1 * q11tm
						Else
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf
							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf

							q = qrtqsv + 0.25 * q12tm + 0.5 * q11tm
						End If
					End If
				End If

				' This second block may overwrite the q computed by the first. In its L/4 branch
				' 0.75*q1/q1 is just 0.75, so q = qrtqsv + 0.875*q12tm + 0.25*q11tm.
				If Val(Text16.Text) + Val(Text160.Text) > 0 And Tb4.Items(4).Visible = True Then
					If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True) Or (Option7(12).Checked = True) Then
						If q1 / 2.0# > q2 Then
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf
							If Option7(12).Checked = False Then q = qrtqsv + 0.5 * q2 / q1 * q12tm + q2 / q1 * q11tm
							If Option7(12).Checked = True Then q = qrtqsv + 0.5 * (q12tm + ((q1 - q2) / q1) * q12tm) + q2 / q1 * q11tm
						Else
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf
							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf

							If Option7(12).Checked = False Then q = qrtqsv + 0.25 * q12tm + 0.5 * q11tm
							If Option7(12).Checked = True Then q = qrtqsv + 0.75 * q12tm + 0.5 * q11tm

						End If
					Else
						If q1 / 4.0# > q2 Then
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

							q = qrtqsv + 0.5 * (q12tm + ((q1 - q2) / q1) * q12tm) + (q2 / q1) * q11tm
						Else
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf
							Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf

							q = qrtqsv + 0.5 * (q12tm + (0.75 * q1 / q1) * q12tm) + 0.25 * q11tm
						End If
					End If
				End If

				' With q = 0, Text1(27) keeps the qrtqsv value written above.
				If q <> 0 Then
					Text1.Item(27).Text = Format(q * 1000.0#, "0")
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qср = " & Format(q, "0.0##") & " т/м" & vbCrLf
					Text5.Text = Text5.Text & "qср = " & Format(q, "0.0##") & " т/м" & vbCrLf

				End If
				' qsosr1 totals the forces (times 1000) that jj45 does not exclude; bsosr is True
				' only during this scan.
				qsosr1 = 0
				bsosr = True

				' d is read only for the sign of each force. With no force rows the loop body
				' never runs, so d is not read.
				For j = 1 To MS1.Rows - 2
					MS1.Col = 2
					MS1.Row = j

					ijj45 = 0
					qpril45 = qpril
					If d(j, 1) > 0 Then qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(20).Text) / 100.0# Else qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(25).Text) / 100.0#
					jj45()

					If ijj45 = 1 Then GoTo 766

					MS1.Col = 1

					qsosr1 = qsosr1 + Val(MS1.Text) * 1000.0#

766:
				Next j

				bsosr = False
				' This sets the sign of the force total passed to cmdrasch_Click. Each pair of
				' tests covers both signs of qsosr1, so only the shear sign matters. A negative
				' qrmax1 (or qrmaxi(iop9,1)) negates the total; zero or positive keeps it, because
				' the later tests win.
				If iop9 = 0 Then
					If qrmax1 <= 0.0# And qsosr1 <= 0 Then qsosr = 0 - qsosr1
					If qrmax1 <= 0.0# And qsosr1 >= 0 Then qsosr = 0 - qsosr1
					If qrmax1 >= 0.0# And qsosr1 <= 0 Then qsosr = qsosr1
					If qrmax1 >= 0.0# And qsosr1 >= 0 Then qsosr = qsosr1
				Else
					If qrmaxi(iop9, 1) <= 0.0# And qsosr1 <= 0 Then qsosr = 0 - qsosr1
					If qrmaxi(iop9, 1) <= 0.0# And qsosr1 >= 0 Then qsosr = 0 - qsosr1
					If qrmaxi(iop9, 1) >= 0.0# And qsosr1 <= 0 Then qsosr = qsosr1
					If qrmaxi(iop9, 1) >= 0.0# And qsosr1 >= 0 Then qsosr = qsosr1
				End If
				kazk = 1
				irq = 0
				' irq is 1 when the support shear came from qrmax1 (sovrez = 1) and 2 when it came
				' from qrmax2, but only if MS1 or MS6 has force rows. irq and qsosr are cleared
				' after the call.
				If (MS1.Rows > 2 Or MS6.Rows > 2) And sovrez = 1 Then irq = 1 '1 - если расчет на опоре слева
				If (MS1.Rows > 2 Or MS6.Rows > 2) And sovrez = 2 Then irq = 2

				qrkv = sh332
				qrkn = sh333

				If kot = 1 And iqnull = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение q=0" & vbCrLf
				cmdrasch_Click(cmdrasch(1), New System.EventArgs())


				qsosr = 0
				kazk = 0
				irq = 0
				If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
				If qsos1 < qsw1 Then
					sqsw = Text1.Item(27).Text
					qsos1 = qsw1
					qswh0 = qh0
					' This case leaves sqsws as an earlier case set it.
					iqsw = -4
				End If
				sub_3985()
3992:
				' This Do runs only once; it lets Exit Do leave the right-support block early.
				Do
94:
					' The right support is checked only when _Toolbar3_Button6 and
					' _Toolbar3_Button2 are not both checked, and neither Option7(6) nor
					' Option7(12) is checked.
					If (Not (_Toolbar3_Button6.Checked = True And _Toolbar3_Button2.Checked = True)) And Option7(6).Checked = False And Option7(12).Checked = False Then
						Op6(0).Checked = True
						If MS1.Rows > 2 Then
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "***Выполняем расчет на сосредоточенный силы, приближенные к опоре справа***" & vbCrLf
							Text5.Text = Text5.Text & vbCrLf & vbCrLf & "***Выполняем расчет на сосредоточенный силы, приближенные к опоре справа***" & vbCrLf
						End If
						MS2.Col = 1
						For j = 1 To MS1.Rows - 2
							If (iikhk And d(j, 2) < 0) Then


							Else

								MS1.Col = 1

								MS1.Row = j
								MS2.Row = j
								Label13(0).Text = "> Расчет на силу №" & Str(j) & " опора справа"
								Label13(0).Refresh()
								Pb2.Value = Pb2.Value + 1
								If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "СИЛА №" & Str(j) & " (" & Format(d(j, 1), "0.0##") & "т)" & vbCrLf
								Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Сила №" & Str(j) & " (" & Format(d(j, 1), "0.0##") & "т)" & vbCrLf
								If d(j, 1) > 0 Then
									qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(20).Text) / 100.0#
								Else
									qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(25).Text) / 100.0#
								End If

								MS2.Col = 0
								qb = Val(MS2.Text)
								MS2.Col = 1
								qb1 = Val(MS2.Text)
								If Math.Sign(qb) + Math.Sign(qb1) = 0 Then


									qprip = Math.Abs(qb) + Math.Abs(qb1)
									If Math.Abs(qb) >= Math.Abs(qb1) Then
										qprip = qprip * Math.Sign(qb)
									End If
									If Math.Abs(qb1) >= Math.Abs(qb) Then
										qprip = qprip * Math.Sign(qb1)
									End If

								Else
									If Math.Abs(qb) >= Math.Abs(qb1) Then
										qprip = qb
									End If
									If Math.Abs(qb1) >= Math.Abs(qb) Then
										qprip = qb1
									End If
								End If


								MS1.Col = 2
								ijj45 = 0
								qpril45 = qpril
								' Right-side forces use jj46 and qpri2, with the distance measured
								' from the right end as (qpril - qb) × 100, formatted without
								' decimals.
								jj46()

								If ijj45 = 1 Then GoTo 77
								qb = Val(MS1.Text)
								If iop9 = 6 Then qb = qpril - qb

								Text1.Item(27).Text = Format((qpril - qb) * 100.0#, "0") & "/" & Format(Math.Abs(qprip), "0")
								If qprip < 0 Then
									TextBox39.Text = Text1.Item(20).Text
									Text1.Item(20).Text = Text1.Item(25).Text
									Text1.Item(25).Text = TextBox39.Text
								End If

								qsw1 = 0
								qpri3 = qpri2
								qcmb1 = 0
								kazk = 1
								qrkv = sh332
								qrkn = sh333
								cmdrasch_Click(cmdrasch(1), New System.EventArgs())


								kazk = 0
								If qprip < 0 Then
									TextBox39.Text = Text1.Item(20).Text
									Text1.Item(20).Text = Text1.Item(25).Text
									Text1.Item(25).Text = TextBox39.Text
								End If
								If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
								If qsos1 < qsw1 Then
									sqsw = Text1.Item(27).Text
									qsos1 = qsw1
									qswh0 = qh0
									sqsws = "справа"
									iqsw = j
								End If
								sub_3985()
3993:
								Label13(0).Text = "> Расчет на силу №" & Str(j) & " опора справа - на С1"
								Label13(0).Refresh()
								' Here Pb2.Maximum grows by one per force, while Pb2.Value
								' advances only inside the C1 branch.
								Pb2.Maximum = Pb2.Maximum + 1
								If qcmb1 <> 0 Then
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "ПЕРЕСЧЕТ НА ЗНАЧЕНИЕ С1" & vbCrLf
									Text5.Text = Text5.Text & vbCrLf & "Пересчет на значение С1" & vbCrLf

									' qtrans is turned into a position from the left end (qpril -
									' qcmb1/100) before risq runs. The Text1(20)/Text1(25)
									' exchange is then made for a positive qtrans1, mirroring the
									' left side.
									qtrans = qcmb1 / 100.0#
									If qtrans >= qpril Then GoTo 89
									qtrans = qpril - qtrans
									iqtrans = 1
									risq()
									iqtrans = 0

									azzzs = Format(qcmb1, "0.0")
									k9 = InStr(1, azzzs, ",", 1)
									If k9 > 0 Then azzzs = VB.Left(azzzs, k9 - 1) & "." & VB.Right(azzzs, Len(azzzs) - k9)
									Text1.Item(27).Text = azzzs & "/" & Format(Math.Abs(qtrans1 * 1000.0#), "0")

									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Значение поперечной силы на расстоянии С1 от опоры Q = " & Format(Math.Abs(qtrans1) * 1000.0#, "0") & "кг" & vbCrLf
									If qtrans1 > 0 Then
										TextBox39.Text = Text1.Item(20).Text
										Text1.Item(20).Text = Text1.Item(25).Text
										Text1.Item(25).Text = TextBox39.Text
									End If
									qsw1 = 0
									qpri3 = qpri2
									Pb2.Value = (Pb2.Value) + 1
									irejrpl = 1
									kazk = 1
									qrkv = sh332
									qrkn = sh333
									cmdrasch_Click(cmdrasch(1), New System.EventArgs())

									kazk = 0
									irejrpl = 0
									If qtrans1 > 0 Then
										TextBox39.Text = Text1.Item(20).Text
										Text1.Item(20).Text = Text1.Item(25).Text
										Text1.Item(25).Text = TextBox39.Text
									End If
									If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555

									If qsos1 < qsw1 Then
										sqsw = Text1.Item(27).Text
										qsos1 = qsw1
										qswh0 = qh0
										sqsws = "справа"
										iqsw = j
									End If
									sub_3985()
3994:
89:
									qtrans = 0
									qcmb1 = 0
								End If
							End If
77:
						Next j
						qrkv = sh332
						qrkn = sh333

						qsw2_trans = qsos1

						q_q1()

						qsos1 = qsw2_trans
						If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555

						Label13(0).Text = "> Расчет сечения с привязкой С=h0 опора справа"
						Label13(0).Refresh()
						Pb2.Value = (Pb2.Value) + 1
						If Math.Abs(qrmaxv2) < 0.001 And Math.Abs(qrmaxn2) < 0.001 Then GoTo 4681

						' The right-side pick mirrors the left in its first two tests: when v is
						' at least as large as n, a v that is not positive is kept, while a
						' positive v gives n. For example, v = -5 and n = 2 give -5.
						If Math.Abs(qrmaxv2) >= Math.Abs(qrmaxn2) And qrmaxv2 <= 0 Then
							qprip = qrmaxv2
						End If
						If Math.Abs(qrmaxv2) >= Math.Abs(qrmaxn2) And qrmaxv2 > 0 Then
							qprip = qrmaxn2
						End If
						If Math.Abs(qrmaxn2) >= Math.Abs(qrmaxv2) And qrmaxn2 <= 0 Then
							qprip = qrmaxn2
						End If
						If Math.Abs(qrmaxn2) >= Math.Abs(qrmaxv2) And qrmaxn2 > 0 And qrmaxv2 <> 0.0# Then
							qprip = qrmaxv2
						End If

						If qprip = 0 Or MS1.Rows <= 2 Then GoTo 4681

						' On the right the faces are reversed: positive shear uses Text1(25) and
						' triggers the Text1(20)/Text1(25) exchange. The skip limits are measured
						' from the right end, as qpril - qrmmax4 and qpril - qrmmax2.
						If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)
						If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)

						If qhh1 / 100 > qpril - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4681
						If qhh1 / 100 > qpril - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4681

						If qprip > 0 Then
							Text1.Item(27).Text = Str(Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						Else
							Text1.Item(27).Text = Str(Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
						End If
						qsw1 = 0
						qpri3 = qpri2
						qcmb1 = 1
						If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = h0 (опора справа)" & vbCrLf

						Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = h0 (опора справа)" & vbCrLf

						kazk = 1
						qrkv = sh332
						qrkn = sh333

						cmdrasch_Click(cmdrasch(1), New System.EventArgs())


						kazk = 0
						If qprip > 0 Then
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						End If
						If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
						If qsos1 < qsw1 Then
							sqsw = Text1.Item(27).Text
							qsos1 = qsw1
							qswh0 = qh0
							sqsws = "справа"
							iqsw = -1
						End If
						sub_3985()
3995:
4681:
						'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой*C=2h0
						Label13(0).Text = "> Расчет сечения с привязкой С=2*h0 опора справа"
						Label13(0).Refresh()
						Pb2.Value = ((Pb2.Value) + 1)
						If Math.Abs(qrmaxvhh2) < 0.001 And Math.Abs(qrmaxnhh2) < 0.001 Then GoTo 4682

						If Math.Abs(qrmaxvhh2) >= Math.Abs(qrmaxnhh2) And qrmaxvhh2 >= 0 Then
							qprip = qrmaxvhh2
						End If
						If Math.Abs(qrmaxvhh2) >= Math.Abs(qrmaxnhh2) And qrmaxvhh2 < 0 Then
							qprip = qrmaxnhh2
						End If
						If Math.Abs(qrmaxnhh2) >= Math.Abs(qrmaxvhh2) And qrmaxnhh2 <= 0 Then
							qprip = qrmaxnhh2
						End If
						If Math.Abs(qrmaxnhh2) >= Math.Abs(qrmaxvhh2) And qrmaxnhh2 > 0 And qrmaxvhh2 <> 0.0# Then
							qprip = qrmaxvhh2
						End If

						If qprip = 0 Or MS1.Rows <= 2 Then GoTo 4682

						If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)
						If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)

						If (2 * qhh1 / 100) > qpril - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4682
						If (2 * qhh1 / 100) > qpril - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 4682

						If qprip > 0 Then
							Text1.Item(27).Text = Str(2 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						Else
							Text1.Item(27).Text = Str(2 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
						End If
						qsw1 = 0
						qpri3 = qpri2
						qcmb1 = 1
						If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = 2*h0 (опора справа)" & vbCrLf

						Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = 2*h0 (опора справа)" & vbCrLf

						kazk = 1
						qrkv = sh332
						qrkn = sh333

						cmdrasch_Click(cmdrasch(1), New System.EventArgs())

						kazk = 0
						If qprip > 0 Then
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						End If
						If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
						If qsos1 < qsw1 Then
							sqsw = Text1.Item(27).Text
							qsos1 = qsw1
							qswh0 = qh0
							sqsws = "справа"
							iqsw = -2
						End If
						sub_3985()
3996:
4682:
						If Command4.Text <> "Плита" Then
							'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой*C=3h0
							Label13(0).Text = "> Расчет сечения с привязкой С=3*h0 опора справа"
							Label13(0).Refresh()
							Pb2.Value = ((Pb2.Value) + 1)
							If Math.Abs(qrmaxvh2) < 0.001 And Math.Abs(qrmaxnh2) < 0.001 Then GoTo 41

							If Math.Abs(qrmaxvh2) >= Math.Abs(qrmaxnh2) And qrmaxvh2 >= 0 Then
								qprip = qrmaxvh2
							End If
							If Math.Abs(qrmaxvh2) >= Math.Abs(qrmaxnh2) And qrmaxvh2 < 0 Then
								qprip = qrmaxnh2
							End If
							If Math.Abs(qrmaxnh2) >= Math.Abs(qrmaxvh2) And qrmaxnh2 <= 0 Then
								qprip = qrmaxnh2
							End If
							If Math.Abs(qrmaxnh2) >= Math.Abs(qrmaxvh2) And qrmaxnh2 > 0 And qrmaxvh2 <> 0.0# Then
								qprip = qrmaxvh2
							End If

							If qprip = 0 Or MS1.Rows <= 2 Then GoTo 41

							If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)
							If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)

							If (3 * qhh1 / 100) > qpril - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 41
							If (3 * qhh1 / 100) > qpril - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 41

							If qprip > 0 Then
								Text1.Item(27).Text = Str(3 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
								TextBox39.Text = Text1.Item(20).Text
								Text1.Item(20).Text = Text1.Item(25).Text
								Text1.Item(25).Text = TextBox39.Text
							Else
								Text1.Item(27).Text = Str(3 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
							End If
							qsw1 = 0
							qpri3 = qpri2
							qcmb1 = 1
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = 3*h0 (опора справа)" & vbCrLf

							Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = 3*h0 (опора справа)" & vbCrLf

							kazk = 1
							qrkv = sh332
							qrkn = sh333

							cmdrasch_Click(cmdrasch(1), New System.EventArgs())


							kazk = 0
							If qprip > 0 Then
								TextBox39.Text = Text1.Item(20).Text
								Text1.Item(20).Text = Text1.Item(25).Text
								Text1.Item(25).Text = TextBox39.Text
							End If
							If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
							If qsos1 < qsw1 Then
								sqsw = Text1.Item(27).Text
								qsos1 = qsw1
								qswh0 = qh0
								sqsws = "справа"
								iqsw = -3
							End If
							sub_3985()
3997:						GoTo 41
						End If
4466:
						'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой*C=2.4h0
						Label13(0).Text = "> Расчет сечения с привязкой С=2.4*h0 опора справа"
						Label13(0).Refresh()
						Pb2.Value = ((Pb2.Value) + 1)
						If Math.Abs(qrmaxvhhh2) < 0.001 And Math.Abs(qrmaxnhhh2) < 0.001 Then GoTo 41

						If Math.Abs(qrmaxvhhh2) >= Math.Abs(qrmaxnhhh2) And qrmaxvhhh2 >= 0 Then
							qprip = qrmaxvhhh2
						End If
						If Math.Abs(qrmaxvhhh2) >= Math.Abs(qrmaxnhhh2) And qrmaxvhhh2 < 0 Then
							qprip = qrmaxnhhh2
						End If
						If Math.Abs(qrmaxnhhh2) >= Math.Abs(qrmaxvhhh2) And qrmaxnhhh2 <= 0 Then
							qprip = qrmaxnhhh2
						End If
						If Math.Abs(qrmaxnhhh2) >= Math.Abs(qrmaxvhhh2) And qrmaxnhhh2 > 0 And qrmaxvhhh2 <> 0.0# Then
							qprip = qrmaxvhhh2
						End If

						If qprip = 0 Or MS1.Rows <= 2 Then GoTo 41

						If qprip > 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text)
						If qprip < 0 Then qhh1 = Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text)

						If (2.4 * qhh1 / 100) > qpril - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 41
						If (2.4 * qhh1 / 100) > qpril - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril And _Toolbar3_Button6.Checked = False And Option7(6).Checked = False And Option7(12).Checked = False Then GoTo 41

						If qprip > 0 Then
							Text1.Item(27).Text = Str(2.4 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(25).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						Else
							Text1.Item(27).Text = Str(2.4 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))) & "/" & Format(Math.Abs(qprip) * 1000.0#, "0")
						End If
						qsw1 = 0
						qpri3 = qpri2
						qcmb1 = 1
						If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ С ПРИВЯЗКОЙ С = 2.4*h0 (опора справа)" & vbCrLf

						Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения с привязкой С = 2.4*h0 (опора справа)" & vbCrLf

						kazk = 1
						qrkv = sh332
						qrkn = sh333

						cmdrasch_Click(cmdrasch(1), New System.EventArgs())


						kazk = 0
						If qprip > 0 Then
							TextBox39.Text = Text1.Item(20).Text
							Text1.Item(20).Text = Text1.Item(25).Text
							Text1.Item(25).Text = TextBox39.Text
						End If
						If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
						If qsos1 < qsw1 Then
							sqsw = Text1.Item(27).Text
							qsos1 = qsw1
							qswh0 = qh0
							sqsws = "справа"
							iqsw = -33
						End If
						sub_3985()
3998:
41:
						'*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-* расчет под нагрузкой
						qsosr2 = 0
						bsosr = True
						For j = 1 To MS1.Rows - 2
							MS1.Col = 2
							MS1.Row = j
							' In the right-side scan, h0 follows the sign of qrmax2, not the sign
							' of each force.
							If qrmax2 > 0 Then qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(20).Text) / 100.0# Else qh0 = Val(Text1.Item(0).Text) - Val(Text1.Item(25).Text) / 100.0#
							ijj45 = 0
							qpril45 = qpril
							jj46()

							If ijj45 = 1 Then GoTo 7666

							MS1.Col = 1

							qsosr2 = qsosr2 + Val(MS1.Text) * 1000.0#

7666:
						Next j

						bsosr = False
						' The rule here is the opposite of the left side's: a qrmax2 of zero or
						' above negates the total, and a negative one keeps it.
						If iop9 = 0 Then
							If qrmax2 <= 0.0# And qsosr2 <= 0 Then qsosr = qsosr2
							If qrmax2 <= 0.0# And qsosr2 >= 0 Then qsosr = qsosr2
							If qrmax2 >= 0.0# And qsosr2 <= 0 Then qsosr = 0 - qsosr2
							If qrmax2 >= 0.0# And qsosr2 >= 0 Then qsosr = 0 - qsosr2
						Else
							If qrmaxi(iop9, 2) <= 0.0# And qsosr2 <= 0 Then qsosr = qsosr2
							If qrmaxi(iop9, 2) <= 0.0# And qsosr2 >= 0 Then qsosr = qsosr2
							If qrmaxi(iop9, 2) >= 0.0# And qsosr2 <= 0 Then qsosr = 0 - qsosr2
							If qrmaxi(iop9, 2) >= 0.0# And qsosr2 >= 0 Then qsosr = 0 - qsosr2
						End If
						' Text1(16) switches to the right support shear and sovrez to 2, so irq
						' becomes 2 for the call below.
						Text1.Item(16).Text = Format(Math.Abs(qrmax2) * 1000.0#, "0")

						sovrez = 2

						Label13(0).Text = "> Расчет сечения на распределенную"
						Label13(0).Refresh()
						qrtqsv = Val(Text10.Text) + Val(Text100.Text)
						q12tm = Val(Text14.Text) + Val(Text16.Text) + Val(Text140.Text) + Val(Text160.Text)
						q11tm = Val(Text1.Item(3).Text) + Val(Text1.Item(7).Text)

						If usv.Checked Then
							ipsv = -1
							psv()
							qrtqsv = qrtqsv + npsv
						End If

						iqnull = 0
						If (qrmax1 <> 0.0# Or qrmax2 <> 0.0#) And qrtqsv = 0 And q12tm = 0 Then
							Op6(1).Checked = True
							qrtqsv = 0.00000001
							q12tm = 0.00000001
							iqnull = 1
							Text1.Item(27).Text = "0.00000001"
						Else
							' With no load at all, this Exit Do leaves the right-side block,
							' skipping only the distributed-load case.
							If qrtqsv = 0 And q12tm = 0 And q11tm = 0 Then Exit Do
							Op6(1).Checked = True
							Text1.Item(27).Text = Format(qrtqsv * 1000.0#, "0")
						End If
23451:

						qsw1 = 0
						If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "РАСЧЕТ СЕЧЕНИЯ НА РАСПРЕДЕЛЕННУЮ НАГРУЗКУ (опора справа)" & vbCrLf

						Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Расчет сечения на распределенную нарузку" & vbCrLf
						q1 = Val(Text1.Item(2).Text) * 100
						q2 = 3 * (Val(Text1.Item(0).Text) * 100 - Val(Text1.Item(20).Text))
						q = 0

						If (Val(Text14.Text) + Val(Text140.Text) > 0 And Tb4.Items(3).Visible = True) Or (q12tm = 0 And q11tm <> 0) Then
							If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True) Or (Option7(12).Checked = True) Then
								If q1 / 2.0# > q2 Then
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf
									If Option7(12).Checked = False Then q = qrtqsv + 0.5 * q2 / q1 * q12tm + q2 / q1 * q11tm
									If Option7(12).Checked = True Then q = qrtqsv + 0.5 * (q12tm + ((q1 - q2) / q1) * q12tm) + q2 / q1 * q11tm
								Else
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf

									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf
									If Option7(12).Checked = False Then q = qrtqsv + 0.25 * q12tm + 0.5 * q11tm
									If Option7(12).Checked = True Then q = qrtqsv + 0.75 * q12tm + 0.5 * q11tm
								End If
							Else
								If q1 / 4.0# > q2 Then
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf
									q = qrtqsv + 0.5 * (q12tm + ((q1 - q2) / q1) * q12tm) + (q2 / q1) * q11tm
								Else
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf
									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf
									q = qrtqsv + 0.5 * (q12tm + (0.75 * q1 / q1) * q12tm) + 0.25 * q11tm
								End If
							End If

						End If
						If Val(Text16.Text) + Val(Text160.Text) > 0 And Tb4.Items(4).Visible = True Then
							If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True) Or (Option7(12).Checked = True) Then
								If q1 / 2.0# > q2 Then
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

									If Option7(6).Checked = False Then q = qrtqsv + 0.5 * q2 / q1 * q12tm + q2 / q1 * q11tm
									If Option7(6).Checked = True Then q = qrtqsv + 0.5 * (q12tm + ((q1 - q2) / q1) * q12tm) + q2 / q1 * q11tm
								Else
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf

									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbCrLf

									If Option7(6).Checked = False Then q = qrtqsv + 0.25 * q12tm + 0.5 * q11tm
									If Option7(6).Checked = True Then q = qrtqsv + 0.75 * q12tm + 0.5 * q11tm
								End If
							Else
								If q1 / 4.0# > q2 Then
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf

									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbCrLf
									q = qrtqsv + 0.5 * q2 / q1 * q12tm + q2 / q1 * q11tm
								Else
									If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf
									Text5.Text = Text5.Text & vbCrLf & "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbCrLf
									q = qrtqsv + 0.25 * q12tm + 0.5 * q11tm
								End If
							End If
						End If

						If q <> 0 Then
							Text1.Item(27).Text = Format(q * 1000.0#, "0")
							If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qср = " & Format(q, "0.0##") & " т/м" & vbCrLf
							Text5.Text = Text5.Text & "qср = " & Format(q, "0.0##") & " т/м" & vbCrLf
						End If


						kazk = 1
						irq = 0
						If (MS1.Rows > 2 Or MS6.Rows > 2) And sovrez = 1 Then irq = 1 '1 - если расчет под опорой слева
						If (MS1.Rows > 2 Or MS6.Rows > 2) And sovrez = 2 Then irq = 2

						qrkv = sh332
						qrkn = sh333

						If kot = 1 And iqnull = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение q=0" & vbCrLf
						cmdrasch_Click(cmdrasch(1), New System.EventArgs())

						kazk = 0
						irq = 0
						qsosr = 0
						If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo 555
						If qsos1 < qsw1 Then
							sqsw = Text1.Item(27).Text
							qsos1 = qsw1
							qswh0 = qh0
							iqsw = -4
						End If
						sub_3985()
					End If
					Exit Do
				Loop
415:
				' A nonzero qsos1 means at least one case needed transverse bars, and the
				' governing case is then run once more.
				If qsos1 <> 0 Then
					' The notice is shown only with kpod = 0, Command8 above 7, hkdj checked, no
					' command-line arguments, and isyssoob and ivn at 0. Its text depends on
					' whether Combo3 is at most 4500. The form is disabled and DoEvents is pumped
					' until isyssoob1 becomes nonzero, which this method never sets.
					If kpod = 0 And Val(Command8.Text) > 7 And hkdj.Checked And VB.Command() = "" And isyssoob = 0 And ivn = 0 Then
						If Val(Combo3.Text) <= 4500 Then syssoob.Label1.Text = "Внимание! Согласно требований СП14.13330.2018 п.6.7.9 во внецентренно сжатых элементах, а также в изгибаемых элементах, в которых учитывается продольная сжатая арматура, при сейсмичности 8 и 9 баллов шаг хомутов должен устанавливаться по расчету, но не более (при Rsc<=450Мпа) 400 мм, а также 12d для вязаных каркасов и 15d для сварных каркасов, где d - наименьший диаметр сжатых продольных стержней. По п.6.7.10 если общее насыщение внецентренно сжатого элемента продольной арматурой превышает 3%, хомуты должны устанавливаться на расстоянии не более 8d  и не более 250 мм."
						If Val(Combo3.Text) > 4500 Then syssoob.Label1.Text = "Внимание! Согласно требований СП14.13330.2018 п.6.7.9 во внецентренно сжатых элементах, а также в изгибаемых элементах, в которых учитывается продольная сжатая арматура, при сейсмичности 8 и 9 баллов шаг хомутов должен устанавливаться по расчету, но не более (при Rsc>450Мпа) 400 мм, а также 10d для вязаных каркасов и 12d для сварных каркасов, где d - наименьший диаметр сжатых продольных стержней. По п.6.7.10 если общее насыщение внецентренно сжатого элемента продольной арматурой превышает 3%, хомуты должны устанавливаться на расстоянии не более 8d  и не более 250 мм."
						isyssoob1 = 0

						syssoob.Show()
						Me.Enabled = False
						While isyssoob1 = 0
							Application.DoEvents()
						End While
					End If

					Me.Enabled = True
					Me.Show()

					' The governing case is passed to wuqoo through the *_trans fields. Text1(27)
					' takes its saved string, and qh0 takes its h0.
					iqsw_trans = iqsw
					qsw2_trans = qsos1
					sqsws_trans = sqsws
					wuqoo()

					Text1.Item(27).Text = sqsw
					' sqsw is reused to hold the Text5 log, and kot is set to 0, so the final run
					' adds nothing to the log or to the Form3 report. Both are put back
					' afterwards.
					sqsw = Text5.Text
					Text5.Text = ""
					qh0 = qswh0

					Label13(0).Text = "> Итоговый расчет по поперечке"
					Label13(0).Refresh()
					Pb2.Value = ((Pb2.Value) + 1)
					kot_s = kot
					kot = 0
					kazk = 1
					qrkv = sh332
					qrkn = sh333

					cmdrasch_Click(cmdrasch(1), New System.EventArgs())


					kazk = 0

					Text5.Text = sqsw
					kot = kot_s
					Text8.Item(3).Text = skskw
					' Text8(3) is coloured by jkskw in three bands: up to 0.9, above 0.9 up to 1,
					' and above 1 (red); for example, 0.95 takes the middle colour. Text8(2)
					' follows jkskw1 the same way, and also turns red for the texts Sw>Swmax or
					' Sw>30см.
					If jkskw <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(CType(65280, Integer))
					If jkskw > 0.9 And jkskw <= 1 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(CType(65535, Integer))
					If jkskw > 1 Then Text8.Item(3).BackColor = System.Drawing.Color.Red
					Text8.Item(2).Text = skskw1
					If jkskw1 <= 0.9 Then Text8.Item(2).BackColor = System.Drawing.ColorTranslator.FromOle(CType(65280, Integer))
					If jkskw1 > 0.9 And jkskw1 <= 1 Then Text8.Item(2).BackColor = System.Drawing.ColorTranslator.FromOle(CType(65535, Integer))
					If jkskw1 > 1 Or Text8.Item(2).Text = "Sw>Swmax" Or Text8.Item(2).Text = "Sw>30см" Then Text8.Item(2).BackColor = System.Drawing.Color.Red
				Else
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "Поперечное армирование по расчету не требуется" & vbCrLf

					Pb2.Value = (Pb2.Value) + 1

					Text5.Text = Text5.Text & vbCrLf & "Поперечное армирование по расчету не требуется" & vbCrLf
					' In this branch Text8(3) is never set to red, and Text8(2) is left alone.
					Text8.Item(3).Text = skskw
					If jkskw <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(CType(65280, Integer))
					If jkskw > 0.9 And jkskw <= 1 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(CType(65535, Integer))
				End If
			End If
555:
			' At label 555, the bending results, bar choices, captured texts and the Text8 and
			' Text23-25 values saved before the shear stage are written back, whichever shear path
			' ended here. tete then runs.
			qrdv = sh33
			qrdn = sh331
			qrkv = sh332
			qrkn = sh333
			qrshv1 = sh334
			qrshn1 = sh335
			kchs = sh336
			kchr = sh337
			Command5_Click(Command5, New System.EventArgs())

			Text3.Text = sh33_ras
			Text4.Text = sh331_ras
			Text6.Text = sh332_ras
			Command3_Click(Command3, New System.EventArgs())

			Text3.Text = sh33_ras1
			Text4.Text = sh331_ras1
			Text6.Text = sh332_ras1
			Text8.Item(1).Text = chehk
			Text8.Item(0).Text = chehk1
			Text23.Text = sfco
			Text24.Text = sfco1
			Text25.Text = sfco2
			tete()
		End If
56:
		' Label 56 is reached by every path except the early Exit Sub calls and the error handler.
		' The qmmx values and the flags set for the run are reset here.
		zas()
		spop = ""
		qmmx = 0
		qmmx1 = 0
		qmmx11 = 0
		qmmx1_1 = 0
		Ch3.Checked = True
		kpaptr1 = 0
		kchzs = 0
		' qrx takes qrx10, which is nonzero only after a purely positive design. ris runs when
		' kpod = 0 or nnn is checked, with qrkp taken from kst3 when efrf1 is checked and qrkp is
		' still 0.
		If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then
			qrx = qrx10

			If kpod = 0 Or nnn.Checked Then
				If efrf1.Checked And qrkp = 0 Then qrkp = Val(kst3.Text)
				ris()
			End If
		End If
		krnss = 0
		' The saved checkbox and field states are restored in the same order the error handler
		' uses. b_cmd1 is True only while Text1(27) is written.
		mnvrprt.Checked = CBool(sostr)
		mn_progib(0).Checked = CBool(i105)

		Op6(0).Checked = CBool(sstrsh)
		Op6(1).Checked = CBool(sstrsv)
		Text1.Item(17).Text = sffuns1
		Text1.Item(16).Text = sffuns2
		Text1.Item(26).Text = sffuns3
		b_cmd1 = True
		Text1.Item(27).Text = sffuns4
		b_cmd1 = False
		Text1.Item(28).Text = sffuns5
		shh.Text = sffuns6
		cmd56()
		dfr.Checked = CBool(snnnf)
		efr.Checked = CBool(sbasl)
		Frame15.Visible = False
		stat()
		' For a stage that was switched off, Command6_Click runs when bending was off. When shear
		' was off, Command3_Click or Command5_Click runs only for a face whose count is zero.
		If dfr.Checked = False Then Command6_Click(Command6, New System.EventArgs())
		If efr.Checked = False And qrkv = 0 Then Command3_Click(Command3, New System.EventArgs())
		If efr.Checked = False And qrkn = 0 Then Command5_Click(Command5, New System.EventArgs())
		ixm = 0
		If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then
			' This adds compression bars for anchoring the stirrups. It applies when exactly one
			' face has bars, qrkp > 0, bending was on and Text1(20) equals Text1(25); the empty
			' face then gets bars labelled as constructive in Text3. Messages are added only when
			' there are no command-line arguments.
			If (qrkp > 0) And ((qrkv <> 0 And qrkn = 0) Or (qrkv = 0 And qrkn <> 0)) And dfr.Checked And Val(Text1.Item(20).Text) = Val(Text1.Item(25).Text) Then
				If kot = 1 And VB.Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" & vbCrLf & vbCrLf
				If VB.Command() = "" Then Text5.Text = Text5.Text & "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" & vbCrLf & vbCrLf
				If qrkv = 0 Then Command5_Click(Command5, New System.EventArgs()) : Text3.Text = "Конструктивно для крепления хомутов"
				If qrkn = 0 Then Command3_Click(Command3, New System.EventArgs()) : Text3.Text = "Конструктивно для крепления хомутов"

				' If qrkp is at least the existing count, the empty face copies that count;
				' otherwise it gets qrkp. Either way the diameter is 1.2, capped at the other
				' face's diameter, and the spacing is copied. For example, qrkn = 3 and qrdn = 1.6
				' with qrkp = 2 give qrkv = 2 and qrdv = 1.2, while qrkp = 4 gives qrkv = 3. With
				' _Toolbar4_Button1 unchecked the count is set back to 0, and for the bottom face
				' ixm becomes 1.
				If (qrkp >= qrkn And qrkn <> 0) Or (qrkp >= qrkv And qrkv <> 0) Then
					If qrkv = 0 Then
						qrkv = qrkn
						qrdv = 1.2
						qrshv1 = qrshn1
						If qrdv > qrdn Then qrdv = qrdn
						If _Toolbar4_Button1.Checked = False Then qrkv = 0
					End If
					If qrkn = 0 Then
						qrkn = qrkv
						qrdn = 1.2
						qrshn1 = qrshv1
						If qrdn > qrdv Then qrdn = qrdv
						If ktipr <> 2 Then ktipr = 1
						If _Toolbar4_Button1.Checked = False Then qrkn = 0 : ixm = 1
					End If
					qrx = 0
				Else
					If qrkv = 0 Then
						qrkv = qrkp
						qrdv = 1.2
						qrshv1 = qrshn1
						If qrdv > qrdn Then qrdv = qrdn
						If _Toolbar4_Button1.Checked = False Then qrkv = 0
					End If
					If qrkn = 0 Then
						qrkn = qrkp
						qrdn = 1.2
						qrshn1 = qrshv1
						If qrdn > qrdv Then qrdn = qrdv
						If ktipr <> 2 Then ktipr = 1
						If _Toolbar4_Button1.Checked = False Then qrkn = 0 : ixm = 1
					End If
					' krzv is set only in the qrkp branch, and only when ktipr is not 2.
					If Not ktipr = 2 Then krzv = 1
					qrx = 0
				End If

				' ktipr is handed to ris through ktipr1 and then cleared.
				ktipr1 = ktipr
				If kpod = 0 Or nnn.Checked Then
					ris()
				End If
				ktipr = 0
			End If
		End If

		Exit Sub

' The error handler also resets krnss, as label 56 does. The bending results saved before the
' shear stage are not written back on this path.
L12:
930:	MsgBox("При выполнении вычислений возникла ошибка. Проверьте правильность исходных данных.", MsgBoxStyle.Exclamation, "Ошибка ")
		krnss = 0
		mnvrprt.Checked = CBool(sostr)
		mn_progib(0).Checked = CBool(i105)
		Op6(0).Checked = CBool(sstrsh)
		Op6(1).Checked = CBool(sstrsv)
		Text1.Item(17).Text = sffuns1
		Text1.Item(16).Text = sffuns2
		Text1.Item(26).Text = sffuns3
		b_cmd1 = True
		Text1.Item(27).Text = sffuns4
		b_cmd1 = False
		Text1.Item(28).Text = sffuns5
		shh.Text = sffuns6
		dfr.Checked = CBool(snnnf)
		efr.Checked = CBool(sbasl)

	End Sub

End Class
End Namespace
