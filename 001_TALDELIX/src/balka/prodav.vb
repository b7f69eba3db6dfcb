' Drives a reinforcement-design form: check boxes show or hide inputs, swap the support diagram
' image, and reject cross-pattern reinforcement in unsupported cases. pod333 runs a brute-force
' search: after the poppod dialog sets ipod_g, it loops over checked Combo1 diameters and two
' spacing ranges, writes each candidate into Text9, Text7 and Combo1, and runs cmdrasch_Click with
' ipod_p set to 1. It keeps the lowest qs_d * il_pod among passing candidates. The user then
' applies or discards it, and the original inputs come back on discard.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form

	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged

		If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			Frame12.Enabled = True
		Else
			Frame12.Enabled = False
		End If

	End Sub
	''' <summary>
	''' Disables the form and waits for poppod to set ipod_g; -1 means the dialog was cancelled.
	''' </summary>
	Private Sub pod333()
		Dim mr As Integer
		Dim il_min, s_ic_min As Integer
		Dim s_text_ib, s_text_ic As String

		ipod_g = 0
		Me.Enabled = False
		poppod.Show()
		Do While ipod_g = 0
			System.Windows.Forms.Application.DoEvents()
		Loop

		If ipod_g = -1 Then Exit Sub

		Check2.CheckState = System.Windows.Forms.CheckState.Unchecked

		Dim iminb, imaxb, iminc, imaxc, ib, ic, k, i, stepb1, stepc1 As Integer

		' With poppod.Check1 checked, each range starts at its step and ends at 300. A step of 50
		' gives 50, 100, … 300.
		If poppod.Check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			iminb = Val(poppod.Text9.Text)
			imaxb = Val(poppod.Text7.Text)
			iminc = Val(poppod.Text2.Text)
			imaxc = Val(poppod.Text1.Text)
		Else
			iminb = Val(poppod.Text3.Text)
			imaxb = 300
			iminc = Val(poppod.Text4.Text)
			imaxc = 300
		End If

		stepb1 = Val(poppod.Text3.Text)
		stepc1 = Val(poppod.Text4.Text)

		Dim s_ib_min, s_ic As Single
		Dim s_shag_ib, s_shag_ic As String

		' Keeps the current spacings and diameter so they can be restored if the result is not
		' applied.
		s_shag_ib = Text9.Text
		s_shag_ic = Text7.Text
		mr = Combo1.SelectedIndex
		s_ib_min = -1
		istop = 0
		cmdrasch1.Visible = True
		ipod_p = 1
		P1.Visible = False
		R1.Visible = False
		PB1.Value = 0
		' The bar counts checked diameters: it starts at 1, adds one per checked box, then
		' subtracts 1, so three checked gives a maximum of 3.
		PB1.Maximum = 1

		For k = 0 To 13
			If poppod.Check3(k).CheckState = System.Windows.Forms.CheckState.Checked Then PB1.Maximum = PB1.Maximum + 1
		Next k

		PB1.Maximum = PB1.Maximum - 1
		PB1.Visible = True
		Label33.Text = "0 %"
		Label33.Visible = True

		' Unchecked diameters jump straight to sl, which only refreshes the percentage label.
		For k = 0 To 13
			If poppod.Check3(k).CheckState = System.Windows.Forms.CheckState.Checked Then
				Combo1.SelectedIndex = k
			Else
				GoTo sl
			End If
			For ib = iminb To imaxb Step stepb1
				Text9.Text = Str(ib)
				For ic = iminc To imaxc Step stepc1
					Text7.Text = Str(ic)
					' With poppod.Check2 checked, spacing b mirrors spacing a, and the exit below
					' limits the inner loop to one pass.
					If poppod.Check2.CheckState = System.Windows.Forms.CheckState.Checked Then Text7.Text = Str(ib)

					' il_pod and ierrp are reset so the values read after the calculation belong
					' to this candidate.
					il_pod = 0
					ierrp = 0
					cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())

					System.Windows.Forms.Application.DoEvents()
					' istop set to 1 while DoEvents runs stops the search and reports the best
					' result found so far.
					If istop = 1 Then GoTo stop1

					' A Text3 or Text8 background with OLE value 255 (red), or ierrp = 1, marks a
					' failing candidate, which is skipped.
					If System.Drawing.ColorTranslator.ToOle(Text3.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text8.BackColor) = 255 Or ierrp = 1 Then

					Else
						s_ic = qs_d * il_pod
						' The first passing candidate always wins because s_ib_min starts at -1;
						' later ones replace it only if strictly cheaper, so ties keep the earlier
						' one.
						If s_ib_min = -1 Or s_ib_min > s_ic Then
							s_ib_min = s_ic
							s_text_ib = Text9.Text
							s_text_ic = Text7.Text
							s_ic_min = Combo1.SelectedIndex
							il_min = il_pod
						End If
					End If

					If poppod.Check2.CheckState = System.Windows.Forms.CheckState.Checked Then Exit For

				Next ic
			Next ib

			PB1.Value = PB1.Value + 1
sl:
			Label33.Text = VB6.Format((100 * PB1.Value) / PB1.Maximum, "0") & " %"

		Next k

stop1:

		If s_ib_min = -1 Then
			MsgBox("Армирование подобрать не удалось.", vbInformation, "Подбор армирования")
		Else
			i = MsgBox("Подбор армирования из условия обеспечения прочности и наименьшего расхода арматуры подобрано успешно." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Результат :" & Chr(13) & Chr(10) & "Диаметр: " & VB6.GetItemString(Combo1, s_ic_min) & Chr(13) & Chr(10) & "Шаг (а): " & s_text_ib & Chr(13) & Chr(10) & "Шаг (b): " & s_text_ic & Chr(13) & Chr(10) & "Кол-во стержней: " & Str(il_min) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Применить полученные результаты ?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Подбор армирования")
			' MsgBox returns 6 for Yes.
			If i = 6 Then GoTo sl1
		End If

		Text9.Text = s_shag_ib
		Text7.Text = s_shag_ic
		Combo1.SelectedIndex = mr
		P1.Image = Nothing
		R1.Text = ""
		GoTo sl2
' Applying reruns the calculation with ipod_p = 0 so the form shows the chosen variant in normal
' mode.
sl1:
		Text9.Text = s_text_ib
		Text7.Text = s_text_ic
		Combo1.SelectedIndex = s_ic_min
		ipod_p = 0
		Option4.Checked = True
		cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())

' Both paths end here to clear the search-only state and UI.
sl2:
		istop = 0

		cmdrasch1.Visible = False
		ipod_p = 0
		P1.Visible = True
		R1.Visible = True
		PB1.Visible = False
		Label33.Visible = False

	End Sub

	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged

		If Check5.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			Label3(19).Text = "Опора А,м :"
			' The old bitmap is disposed before loading the new one so its resources are released.
			If Not Image1.Image Is Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
			Image1.Image = System.Drawing.Bitmap.FromFile(sdir_ & "prod1.jpg")
			Label3(20).Visible = True
			Text1(24).Visible = True
		Else
			Text1(24).Visible = False
			Label3(20).Visible = False
			Label3(19).Text = "Опора D,м :"
			If Not Image1.Image Is Nothing Then Image1.Image.Dispose() : Image1.Image = Nothing
			Image1.Image = System.Drawing.Bitmap.FromFile(sdir_ & "prod1_1.jpg")
		End If

	End Sub

	Private Sub Check6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckStateChanged
		If Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
			If Val(Text28.Text) > 0 Or Val(Text29.Text) > 0 Then
				MsgBox("Расчет при крестообразном армировании при наличии моментов не реализован.", vbExclamation Or vbOKOnly, "Расчет")
				' Resetting the box fires this handler again, and the unchecked branch hides
				' Text11 and its label.
				Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
			Else
				If Option1(1).Checked = True Or Option1(2).Checked = True Then
					MsgBox("Расчет при крестообразном армировании реализован только для случая внутри плиты.", vbExclamation Or vbOKOnly, "Расчет")
					Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
				Else
					Text11.Visible = True
					Label3(9).Visible = True
				End If

			End If
		Else
			Text11.Visible = False
			Label3(9).Visible = False
		End If
	End Sub


End Class
End Namespace
