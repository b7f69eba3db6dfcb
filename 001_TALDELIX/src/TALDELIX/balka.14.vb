' Event handlers for the balka form switch the shared reinforcement panel between its lower, upper
' and transverse views, toggle between two layouts tracked in kfw, drive the Command9 button
' array, and handle several check-mark menu items. The caption of Frame2 records which
' reinforcement view is showing. On each switch, the values in Text3, Text4 and Text6 are saved
' into one string triple (sra, ssj or spo) and the target view's triple is loaded back. The kchs,
' kchr and kchp indices remember the Option3 button chosen in each view. Many handlers copy sys8
' into sys9 and finish by calling stat().
Imports VB = Microsoft.VisualBasic.Compatibility.VB6

Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	' File: balka.frm
	
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		
		' kop3 stays 1 while the texts and option buttons are swapped, and is reset to 0 on both
		' exit paths.
		kop3 = 1
		Dim i As Short
		For i = 0 To 15
			Option3(i).Enabled = True
		Next 
		
		' If the upper view is already showing, nothing is saved or swapped, so the stored triples
		' are not overwritten with the same data.
		If Frame2.Text = "Армирование (верхняя)" Then kop3 = 0 : GoTo labl1
		
		' The branches are order-dependent: this one renames the caption to the upper view, so the
		' transverse test below cannot also match in the same call.
		If Frame2.Text = "Армирование (нижняя)" Then
			Frame2.Text = "Армирование (верхняя)"
			sra1 = Text3.Text
			sra2 = Text4.Text
			sra3 = Text6.Text
			Text3.Text = ssj1
			Text4.Text = ssj2
			Text6.Text = ssj3
			sys9 = sys8
			' The upper view's remembered choice is restored; if it has none, the button left over
			' from the lower view is unchecked instead.
			If kchs <> -1 Then Option3(kchs).Checked = True
			If kchs = -1 And kchr <> -1 Then Option3(kchr).Checked = False
			Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFC0C0)
		End If
		
		If Frame2.Text = "Армирование (поперечка)" Then
			Frame2.Text = "Армирование (верхняя)"
			spo1 = Text3.Text
			spo2 = Text4.Text
			spo3 = Text6.Text
			Text3.Text = ssj1
			Text4.Text = ssj2
			Text6.Text = ssj3
			If kchs <> -1 Then Option3(kchs).Checked = True
			If kchs = -1 And kchp <> -1 Then Option3(kchp).Checked = False
			Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFC0C0)
		End If
		kop3 = 0
		
labl1:
	End Sub
	
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		
		kop3 = 1
		Dim i As Short
		For i = 0 To 15
			' The index jumps skip 0, 2, 4 and 5, so only those buttons keep their earlier Enabled
			' state. Trace: 0→1, 2→3 and 4→6 are disabled, then 7 to 15.
			If i = 0 Or i = 2 Then i = i + 1
			If i = 4 Then i = i + 2
			Option3(i).Enabled = False
		Next 
		
		
		If Frame2.Text = "Армирование (поперечка)" Then kop3 = 0 : GoTo labl3
		
		' After this branch renames the caption, the upper-view test below no longer matches, so
		' only one save-and-load runs.
		If Frame2.Text = "Армирование (нижняя)" Then
			Frame2.Text = "Армирование (поперечка)"
			sra1 = Text3.Text
			sra2 = Text4.Text
			sra3 = Text6.Text
			Text3.Text = spo1
			Text4.Text = spo2
			Text6.Text = spo3
			If kchp <> -1 Then Option3(kchp).Checked = True
			If kchp = -1 And kchr <> -1 Then Option3(kchr).Checked = False
			Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
			sys9 = sys8
		End If
		If Frame2.Text = "Армирование (верхняя)" Then
			Frame2.Text = "Армирование (поперечка)"
			ssj1 = Text3.Text
			ssj2 = Text4.Text
			ssj3 = Text6.Text
			Text3.Text = spo1
			Text4.Text = spo2
			Text6.Text = spo3
			If kchp <> -1 Then Option3(kchp).Checked = True
			If kchp = -1 And kchs <> -1 Then Option3(kchs).Checked = False
			Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
		End If
		
		
		kop3 = 0
		
labl3:
	End Sub
	
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		' kfw flips between 9960 and 17925, and this test picks which layout to switch to.
		' Text1(2) holds a different value in each layout: it is parked in stxt1_ or stxt_ and the
		' other one is loaded.
		If kfw = 9960 Then
			Command9(13).Visible = True
			kfw = 17925
			If Command4.Text = "Колонна" Then Command4.Text = "Балка"
			Combo1(1).Visible = False
			Command1.Visible = False
			' If Text1(17) is visible, Command1_Click runs before the layout changes.
			If Text1(17).Visible Then Command1_Click(Command1, New System.EventArgs())
			Image1.Visible = False
			rasch_prolet.Visible = True
			cmdrasch(1).Visible = False
			Frame5.Refresh()
			stxt1_ = Text1(2).Text
			Text1(2).Text = stxt_
			' The first layout is recomputed and redrawn in a fixed order; rism runs only when
			' ikons is 0.
			pro()
			ris1()
			risq()
			rist()
			ch3jk()
			If ikons = 0 Then rism()
		Else
			Command9(13).Visible = False
			stxt_ = Text1(2).Text
			kfw = 9960
			' Shown before the swap, so Text1_TextChanged no longer takes Text1(2) as a span length.
			Combo1(1).Visible = True
			Text1(2).Text = stxt1_
			If kpod = 0 Then
				Text5.Visible = False
				Image3.Visible = True
			End If
			rasch_prolet.Visible = False
			cmdrasch(1).Visible = True
			Image1.Visible = True
			qrmmaxcrc3 = 0
			' Command() returns the process command-line arguments, so Command1_Click is replayed
			' only when the program was started with none.
			If Command() = "" Then Command1_Click(Command1, New System.EventArgs())
		End If
		' Both branches end with a forced resize so the controls that were shown or hidden are
		' laid out again.
		Call balka_Resize(Me, New System.EventArgs())
	End Sub
	
	Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
		Dim Index As Short = Command9.GetIndex(eventSender)
		Dim i As Short
		
		If Index = 0 Then
			' The form is disabled while the prodav dialog is open. prodav.Text6 gets "1" when kl
			' is visible, otherwise an empty string.
			Me.Enabled = False
			If kl.Visible Then
				prodav.Text6.Text = "1"
			Else
				prodav.Text6.Text = ""
			End If
			prodav.Show()
		End If
		
		If Index = 2 Then MsgBox("Длина элемента задается для внецентренносжатых элементов (N>0, расчет на усилия) и изгибаемых элементов при рачете на заданные нагрузки по схеме. Также при расчете непрямоугольных сечений на усилия длина элемента учитывается при проверке величины свеса полок.", MsgBoxStyle.Information, "Длина элемента")
		If Index = 6 Then Frame12.Text = "Эпюра T (тм)" : p5.Visible = True : p4.Visible = False : Frame12.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8000&)
		' Indices 7, 8, 10 and 12 each show exactly one of the grids MS1, MS4, MS5 and MS6 and
		' hide the other three.
		If Index = 7 Then
			MS1.Visible = True
			MS5.Visible = False
			MS4.Visible = False
			MS6.Visible = False
		ElseIf Index = 8 Then 
			MS4.Visible = True
			MS5.Visible = False
			MS1.Visible = False
			MS6.Visible = False
			
		ElseIf Index = 9 Then 
			
			' Index 9 opens formq only when _Toolbar4_Button1 is checked; otherwise a warning is
			' shown and nothing else changes.
			If _Toolbar4_Button1.Checked = False Then
				MsgBox("Недоступно для непрямоугольных сечений.", MsgBoxStyle.Exclamation, "Исходные данные")
				Exit Sub
			End If
			
			If Ch3.Checked = False Then Ch3.Checked = True
			If Ch4.Checked = False Then Ch4.Checked = True
			
			For i = 7 To 11
				formq.Option7(i).Enabled = True
			Next 
			
			' For combo item 0, formq.Check1 follows _Toolbar3_Button1 and formq.Check2 follows
			' _Toolbar3_Button4. Check1 is then blocked by Check2(2) or a positive st12(2, 6), and
			' Check2 by Check2(3) or a positive st12(2, 12). formq.Frame2 appears when both are
			' blocked.
			If Combo6.SelectedIndex = 0 Then
				
				If _Toolbar3_Button1.Checked = False Then
					formq.Check1.Checked = False
					formq.Check1.Enabled = False
				End If
				If _Toolbar3_Button1.Checked = True Then formq.Check1.Enabled = True
				If _Toolbar3_Button4.Checked = False Then
					formq.Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
					formq.Check2.Enabled = False
				End If
				If _Toolbar3_Button4.Checked = True Then formq.Check2.Enabled = True
				
				If Combo6.SelectedIndex = 0 Then formq.Option7(7).Enabled = False
				
				If Check2(2).Checked = True Then formq.Check1.Enabled = False
				If Check2(2).Checked = False And Val(st12(2, 6)) > 0 Then formq.Check1.Enabled = False
				If Check2(3).Checked = True Then formq.Check2.Enabled = False
				If Check2(3).Checked = False And Val(st12(2, 12)) > 0 Then formq.Check2.Enabled = False
				If formq.Check1.Enabled = False And formq.Check2.Enabled = False Then formq.Frame2.Visible = True
			End If
			
			If Option7(6).Checked = True Then formq.Option7(7).Checked = True
			If Option7(12).Checked = True Then formq.Option7(7).Checked = True
			For i = 8 To 11
				formq.Option7(i).Enabled = Option7(i).Enabled
				formq.Option7(i).Checked = Option7(i).Checked
			Next 
			
			If Val(st12(2, 6)) > 0 And Check2(2).Checked = False Then formq.Option7(7).Enabled = False
			If Check2(2).Checked = True Then formq.Option7(7).Enabled = False
			
			' Each formq option whose next neighbour is also enabled is disabled. Example: with 8
			' to 11 all enabled, 8, 9 and 10 are disabled and only 11 remains.
			For i = 8 To 10
				If formq.Option7(i).Enabled = True And formq.Option7(i + 1).Enabled = True Then formq.Option7(i).Enabled = False
			Next 
			
			' The scan walks down from 11 and stops at the first enabled option. It disables that
			' option when Check2(3) is checked, or when st12(2, 12) is positive and Check2(3) is
			' unchecked.
			For i = 11 To 7 Step -1
				If formq.Option7(i).Enabled = True And Val(st12(2, 12)) > 0 And Check2(3).Checked = False Then
					formq.Option7(i).Enabled = False
					Exit For
				End If
				If formq.Option7(i).Enabled = True And Check2(3).Checked = True Then
					formq.Option7(i).Enabled = False
					Exit For
				End If
				If formq.Option7(i).Enabled = True Then Exit For
			Next 
			
			
			' formq selects its lowest option that is still enabled.
			For i = 7 To 11
				If formq.Option7(i).Enabled = True Then formq.Option7(i).Checked = True : Exit For
			Next 
			
			For i = 7 To 11
				If Option7(i).Checked = True Then Exit For
			Next 
			' A For loop with no Exit For leaves i one past its bound. If none of Option7(7..11)
			' is checked, i is 12 and Option7(7) gets selected.
			If i = 12 Then Option7(7).Checked = True
			
			Me.Enabled = False
			' When MS6 has more than two rows, both formq check boxes are cleared and locked after
			' the earlier rules have run.
			If MS6.Rows > 2 Then
				formq.Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
				formq.Check1.Enabled = False
				formq.Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
				formq.Check2.Enabled = False
			End If
			formq.Show()
			
		ElseIf Index = 10 Then 
			MS5.Visible = True
			MS4.Visible = False
			MS1.Visible = False
			MS6.Visible = False
		ElseIf Index = 11 Then 
			MsgBox("Параметры армирования:" & vbCrLf & vbCrLf & "1) Режим проверки или подбора" & vbCrLf & "2) Количество продольных стержней (шаг) " & vbCrLf & "3) Количество и шаг поперечных стержней" & vbCrLf & "4) Для режима проверки диаметры стержней", MsgBoxStyle.Information, "Справка")
		ElseIf Index = 12 Then 
			MS6.Visible = True
			MS4.Visible = False
			MS1.Visible = False
			MS5.Visible = False
		ElseIf Index = 13 Then
			Form5_pr.Show()
			' For each enabled option from 6 to 12, the Form5_pr field shows Text1(2) if that
			' option is checked and the stored st12(2, i) otherwise. Fields 6 and 12 are hidden
			' again below when Check2(2) or Check2(3) is checked.
			For i = 6 To 12
				
				If Option7(i).Enabled = True Then
					Form5_pr.Label1(i).Visible = True
					Form5_pr.Text1(i).Visible = True
					If Option7(i).Checked = True Then
						Form5_pr.Text1(i).Text = Text1(2).Text
					Else
						Form5_pr.Text1(i).Text = st12(2, i)
					End If
				Else
					Form5_pr.Label1(i).Visible = False
					Form5_pr.Text1(i).Visible = False
				End If
			Next 
			
			If Check2(2).Checked = True Then
				Form5_pr.Label1(6).Visible = False
				Form5_pr.Text1(6).Visible = False
			End If
			If Check2(3).Checked = True Then
				Form5_pr.Label1(12).Visible = False
				Form5_pr.Text1(12).Visible = False
			End If
			
			Me.Enabled = False
		End If
		
	End Sub
	
	Public Sub dfr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dfr.Click
		' Unchecking dfr also clears mnvrprt and mn_progib(0) here, then mn_progib(1) below. If
		' efr is on, it switches the panel to the transverse view through Command6_Click.
		If dfr.Checked = True Then
			dfr.Checked = False
			mnvrprt.Checked = False
			mn_progib(0).Checked = False
		Else
			dfr.Checked = True
		End If
		If dfr.Checked = True Then
			
		Else
			mn_progib(1).Checked = False
			sys9 = sys8
			If efr.Checked = True Then Command6_Click(Command6, New System.EventArgs())
		End If
		stat()
	End Sub
	
	Private Sub drg_Click()
		' drg_Click has no Handles clause, so it runs only when called directly. It fills
		' TextBox39 from stempdir_ before showing Form2.
		TextBox39.Text = stempdir_
		sys9 = sys8
		sys9 = sys8
		Form2.Show()
	End Sub
	
	Public Sub eee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles eee.Click
		' sys8 is copied into sys9 only when eee becomes checked, not when it is cleared.
		If eee.Checked = True Then eee.Checked = False : GoTo labl
		eee.Checked = True
		sys9 = sys8
labl:   
	End Sub
	
	Public Sub efr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles efr.Click
		If efr.Checked = True Then efr.Checked = False : GoTo labl
		efr.Checked = True
labl: 
		' Command6, the transverse-view button, is enabled only while efr is checked. Clearing efr
		' while dfr is checked calls Command3_Click.
		If efr.Checked = True Then
			Command6.Enabled = True
		Else
			sys9 = sys8
			Command6.Enabled = False
			If dfr.Checked = True Then Command3_Click(Command3, New System.EventArgs())
		End If
		stat()
	End Sub
	
	Public Sub efrf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles efrf.Click
		
		efrf.Checked = True
		efrf1.Checked = False
		jhy.Enabled = True
		podh1.Enabled = True
		podh2.Enabled = True
		sys9 = sys8
		kst4.Enabled = True
		' Selecting efrf clears the remembered transverse choice. If the transverse view is
		' showing, all sixteen Option3 buttons are unchecked so the view matches kchp = -1.
		kchp = -1
		If Frame2.Text <> "Армирование (поперечка)" Then
			
		Else
			Dim i As Short
			For i = 0 To 15
				Option3(i).Checked = False
			Next 
		End If
		stat()
		' zapoma runs after stat only when iredd is 0.
		If iredd = 0 Then zapoma()
	End Sub
	
	Public Sub efrf1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles efrf1.Click
		' efrf1 and efrf behave as a mutually exclusive pair. This one disables the controls that
		' efrf enables, but leaves kchp and the Option3 buttons as they are.
		efrf1.Checked = True
		efrf.Checked = False
		jhy.Enabled = False
		sys9 = sys8
		podh1.Enabled = False
		podh2.Enabled = False
		kst4.Enabled = False
		stat()
		If iredd = 0 Then zapoma()
	End Sub
	
	Public Sub eii_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles eii.Click
		' Like eee, sys8 is copied into sys9 only when eii becomes checked.
		If eii.Checked = True Then eii.Checked = False : GoTo labl
		eii.Checked = True
		sys9 = sys8
labl: 
	End Sub
End Class
End Namespace
