' Runs a multi-stage calculation over indexes 6 to 12 of the Option7 buttons. First it totals end
' values from the formq grids and st13 fields into qmz1, qmz2 and their _all partners. Next it
' builds a tridiagonal system in jm, with right-hand sides from values that rism and risqq leave
' in jpri and qplm, and solves it into jmm and jmm_. Then it derives the scales qsc1x and qsc1y
' from the heights of p4 and p3, and calls rism and risqq once more for each active index. Around
' every call the Option7 checks, Toolbar3 buttons and qmtrans_tm are changed and put back
' afterwards, with iop7 or ijjdd raised while that happens. imntop = 1 skips straight to the final
' per-index calls for the index checked on entry.
Option Strict Off
Option Explicit On

Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form
	Private Sub risq()
		' checkedSpan keeps the index the user had checked on entry so it can be checked again at
		' the end; shownGrid remembers which of MS1, MS4, MS5 or MS6 was visible; activeSpan keeps
		' the checked and enabled index.
		Dim activeSpan, shownGrid, checkedSpan As Short
		
		' FreeFile returns 2 when file number 1 is in use; in that case, or when ist28 is 1, the
		' method returns before anything, including button visibility, is touched.
		If FreeFile = 2 Then Exit Sub
		
		If ist28 = 1 Then Exit Sub
		
		Dim scaleRight, scaleLeft As Double
		Dim lastSpan As Short
		Dim rangeRight, rangeLeft, firstScaleRight, firstScaleLeft As Double
		Dim factor As Single
		Dim i, endSpan As Short
		Dim prevQplmAllM As Double
		Dim prevJpriAllM As Single
		Dim prevQplmM As Double
		Dim prevJpriM As Single
		Dim prevQplmAll As Double
		Dim prevJpriAll As Single
		Dim prevQplm As Double
		Dim prevJpri As Single
		Dim rowCount, savedIop7 As Short
		Dim savedTrans As Double
		Dim lengthText, startText As String
		Dim col As Short
		Dim button6State, button5State, button4State, button2State, button1State As String
		
		' The buttons stay hidden for the whole run because the loops below check each one in
		' turn; checkedSpan ends as the highest checked index, or 0 if none is checked.
		For i = 6 To 12
			Option7(i).Visible = False
			If Option7(i).Checked = True Then checkedSpan = i
		Next 
		
		' CStr keeps each state as the text True or False, and CBool turns it back when the
		' buttons are restored.
		button1State = CStr(_Toolbar3_Button1.Checked)
		button2State = CStr(_Toolbar3_Button2.Checked)
		button4State = CStr(_Toolbar3_Button4.Checked)
		button5State = CStr(_Toolbar3_Button5.Checked)
		button6State = CStr(_Toolbar3_Button6.Checked)
		
		' With imntop = 1 the earlier end totals are kept, because that path jumps to L2 and never
		' recomputes them; with imntop = 0 the qrmaxi and qrmmaxi tables for indexes 6 to 12 are
		' cleared as well.
		If imntop <> 1 Then
			qmz1 = 0
			qmz2 = 0
			qmz1_all = 0
			qmz2_all = 0
			
			If imntop = 0 Then
				For i = 6 To 12
					For col = 1 To 20
						qrmaxi(i, col) = 0
					Next 
				Next 
				
				For i = 6 To 12
					For col = 1 To 6
						qrmmaxi(i, col) = 0
					Next 
				Next 
			End If
		End If
		
		qmpre = 0
		
		Call ch3jk()

		' When ikons is 0 only risqq runs and the buttons are shown again; no totals, system or
		' scales are computed.
		If ikons = 0 Then
			Call risqq()
			For i = 6 To 12
				Option7(i).Visible = True
			Next 
			Exit Sub
		End If
		
		' imntop = 1 bypasses grid hiding, the end totals, the equation system and the scaling.
		If imntop = 1 Then GoTo L2
		
		' If several grids are visible the last test wins, so MS6 beats MS5, MS4 and MS1; all four
		' are hidden and the remembered one is shown again at the very end.
		If MS1.Visible = True Then shownGrid = 1
		If MS4.Visible = True Then shownGrid = 4
		If MS5.Visible = True Then shownGrid = 5
		If MS6.Visible = True Then shownGrid = 6
		MS1.Visible = False
		MS4.Visible = False
		MS5.Visible = False
		MS6.Visible = False
' L0 is where the test at the end of the method jumps back to; a jump re-reads the button states
' below but does not repeat the zeroing of qmz1, qmz2 and their totals done before this point.
L0: 
		Toolbar3.Visible = False
		
		button1State = CStr(_Toolbar3_Button1.Checked)
		button2State = CStr(_Toolbar3_Button2.Checked)
		button4State = CStr(_Toolbar3_Button4.Checked)
		button5State = CStr(_Toolbar3_Button5.Checked)
		button6State = CStr(_Toolbar3_Button6.Checked)
		
		' Left end, index 6, counts only when Check2(2) is clear and st12(2,6) is positive. Each
		' grid is read from row 1 to Rows-2, so row 0 and the last row are skipped. A flag of 0
		' adds a row to qmz1_all alone and a flag of 1 adds it to both, so qmz1_all - qmz1 is the
		' flag-0 part used later.
		If Check2(2).Checked = False And Val(st12(2, 6)) > 0 Then
			For i = 1 To formq.MS1(6).Rows - 2
				formq.MS1(6).Row = i
				formq.MS1(6).Col = 3
				' The row adds column 1 times the distance from the column 2 start to st12(2,6):
				' with st12(2,6) = 2, start 0.5 and value 10 it adds 15. Flags other than 0 and 1
				' add nothing.
				If Val(formq.MS1(6).Text) = 0 Then
					formq.MS1(6).Col = 2
					startText = formq.MS1(6).Text
					
					formq.MS1(6).Col = 1
					qmz1_all = qmz1_all + (Val(st12(2, 6)) - Val(startText)) * Val(formq.MS1(6).Text)
				End If
				formq.MS1(6).Col = 3
				If Val(formq.MS1(6).Text) = 1 Then
					formq.MS1(6).Col = 2
					startText = formq.MS1(6).Text
					
					formq.MS1(6).Col = 1
					qmz1 = qmz1 + (Val(st12(2, 6)) - Val(startText)) * Val(formq.MS1(6).Text)
					qmz1_all = qmz1_all + (Val(st12(2, 6)) - Val(startText)) * Val(formq.MS1(6).Text)
				End If
			Next 
			
			For i = 1 To formq.MS6(6).Rows - 2
				formq.MS6(6).Row = i
				formq.MS6(6).Col = 4
				' In MS6 the flag sits in column 4 and any nonzero flag counts like 1. The row
				' adds column 1 times the column 3 length times the distance from the middle of
				' that stretch to st12(2,6): 2, start 0.4, length 1 and value 3 give (2 - 0.9) * 3
				' * 1 = 3.3.
				If Val(formq.MS6(6).Text) = 0 Then
					formq.MS6(6).Col = 2
					startText = formq.MS6(6).Text
					
					formq.MS6(6).Col = 3
					lengthText = formq.MS6(6).Text
					
					formq.MS6(6).Col = 1
					qmz1_all = qmz1_all + (Val(st12(2, 6)) - (Val(startText) + Val(lengthText) / 2)) * Val(formq.MS6(6).Text) * Val(lengthText)
				Else
					formq.MS6(6).Col = 2
					startText = formq.MS6(6).Text
					
					formq.MS6(6).Col = 3
					lengthText = formq.MS6(6).Text
					
					formq.MS6(6).Col = 1
					qmz1 = qmz1 + (Val(st12(2, 6)) - (Val(startText) + Val(lengthText) / 2)) * Val(formq.MS6(6).Text) * Val(lengthText)
					qmz1_all = qmz1_all + (Val(st12(2, 6)) - (Val(startText) + Val(lengthText) / 2)) * Val(formq.MS6(6).Text) * Val(lengthText)
				End If
			Next 
			
			For i = 1 To formq.MS5(6).Rows - 2
				formq.MS5(6).Row = i
				formq.MS5(6).Col = 3
				' MS5 rows are subtracted as they stand, column 1 with the flag in column 3, again
				' ignoring flags other than 0 and 1.
				If Val(formq.MS5(6).Text) = 0 Then
					formq.MS5(6).Col = 1
					qmz1_all = qmz1_all - Val(formq.MS5(6).Text)
				End If
				formq.MS5(6).Col = 3
				If Val(formq.MS5(6).Text) = 1 Then
					formq.MS5(6).Col = 1
					qmz1 = qmz1 - Val(formq.MS5(6).Text)
					qmz1_all = qmz1_all - Val(formq.MS5(6).Text)
				End If
			Next 
			
			' With usv checked, psv runs with ipsv = 6, and its npsv result, held in qrtqsv, adds
			' npsv * L^2 / 2 to the total only, L being st12(2,6).
			If usv.Checked = True Then
				ipsv = 6
				Call psv()
				qrtqsv = npsv
				qmz1_all = qmz1_all + (qrtqsv * Val(st12(2, 6)) * Val(st12(2, 6))) / 2
			End If
			' Each st13(k,6) adds to the total with L = st12(2,6): rows 0 and 1 as is times L^2/2,
			' rows 6 and 7 halved then times L^2/2, rows 2 and 3 halved then times L^2/3, rows 4
			' and 5 halved then times 2L^2/3. For L = 2 and st13(0,6) = 3 the first term is 6.
			qmz1_all = qmz1_all + (Val(st13(0, 6)) * Val(st12(2, 6)) * Val(st12(2, 6))) / 2 + (Val(st13(6, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6))) / 2 + (Val(st13(2, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6))) / 3 + (Val(st13(4, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6)) * 2) / 3 + (Val(st13(1, 6)) * Val(st12(2, 6)) * Val(st12(2, 6))) / 2 + (Val(st13(7, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6))) / 2 + (Val(st13(3, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6))) / 3 + (Val(st13(5, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6)) * 2) / 3
			' qmz1 takes only rows 1, 7, 3 and 5, in step with the flag-1 split of the grid rows.
			qmz1 = qmz1 + (Val(st13(1, 6)) * Val(st12(2, 6)) * Val(st12(2, 6))) / 2 + (Val(st13(7, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6))) / 2 + (Val(st13(3, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6))) / 3 + (Val(st13(5, 6)) / 2 * Val(st12(2, 6)) * Val(st12(2, 6)) * 2) / 3
		End If
		
		' Right end, index 12, mirrors the left end but uses the start position itself rather than
		' its distance to st12(2,12), and MS5 values are added instead of subtracted.
		If Check2(3).Checked = False And Val(st12(2, 12)) > 0 Then
			For i = 1 To formq.MS1(12).Rows - 2
				formq.MS1(12).Row = i
				formq.MS1(12).Col = 3
				If Val(formq.MS1(12).Text) = 0 Then
					formq.MS1(12).Col = 2
					startText = formq.MS1(12).Text
					
					formq.MS1(12).Col = 1
					' Start 0.5 and value 10 add 5 here, where the same row at the left end with
					' st12(2,6) = 2 adds 15.
					qmz2_all = qmz2_all + (Val(startText)) * Val(formq.MS1(12).Text)
				End If
				formq.MS1(12).Col = 3
				If Val(formq.MS1(12).Text) = 1 Then
					formq.MS1(12).Col = 2
					startText = formq.MS1(12).Text
					
					formq.MS1(12).Col = 1
					qmz2 = qmz2 + (Val(startText)) * Val(formq.MS1(12).Text)
					qmz2_all = qmz2_all + (Val(startText)) * Val(formq.MS1(12).Text)
				End If
			Next 
			
			For i = 1 To formq.MS6(12).Rows - 2
				formq.MS6(12).Row = i
				formq.MS6(12).Col = 4
				If Val(formq.MS6(12).Text) = 0 Then
					formq.MS6(12).Col = 2
					startText = formq.MS6(12).Text
					
					formq.MS6(12).Col = 3
					lengthText = formq.MS6(12).Text
					
					formq.MS6(12).Col = 1
					' The middle of the stretch is used directly: start 0.4, length 1 and value 3
					' add 0.9 * 3 * 1 = 2.7.
					qmz2_all = qmz2_all + (Val(startText) + Val(lengthText) / 2) * Val(formq.MS6(12).Text) * Val(lengthText)
				Else
					formq.MS6(12).Col = 2
					startText = formq.MS6(12).Text
					
					formq.MS6(12).Col = 3
					lengthText = formq.MS6(12).Text
					
					formq.MS6(12).Col = 1
					qmz2 = qmz2 + (Val(startText) + Val(lengthText) / 2) * Val(formq.MS6(12).Text) * Val(lengthText)
					qmz2_all = qmz2_all + (Val(startText) + Val(lengthText) / 2) * Val(formq.MS6(12).Text) * Val(lengthText)
				End If
			Next 
			
			For i = 1 To formq.MS5(12).Rows - 2
				formq.MS5(12).Row = i
				formq.MS5(12).Col = 3
				If Val(formq.MS5(12).Text) = 0 Then
					formq.MS5(12).Col = 1
					qmz2_all = qmz2_all + Val(formq.MS5(12).Text)
				End If
				
				formq.MS5(12).Col = 3
				If Val(formq.MS5(12).Text) = 1 Then
					formq.MS5(12).Col = 1
					qmz2 = qmz2 + Val(formq.MS5(12).Text)
					qmz2_all = qmz2_all + Val(formq.MS5(12).Text)
				End If
			Next 
			
			' Same psv step as the left end, with ipsv = 12 and L = st12(2,12).
			If usv.Checked = True Then
				ipsv = 12
				Call psv()
				qrtqsv = npsv
				qmz2_all = qmz2_all + (qrtqsv * Val(st12(2, 12)) * Val(st12(2, 12))) / 2
			End If
			' Compared with the left end, the L^2/3 and 2L^2/3 factors swap between st13 rows 2
			' and 4 and between rows 3 and 5.
			qmz2_all = qmz2_all + (Val(st13(0, 12)) * Val(st12(2, 12)) * Val(st12(2, 12))) / 2 + (Val(st13(6, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12))) / 2 + (Val(st13(4, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12))) / 3 + (Val(st13(2, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12)) * 2) / 3 + (Val(st13(1, 12)) * Val(st12(2, 12)) * Val(st12(2, 12))) / 2 + (Val(st13(7, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12))) / 2 + (Val(st13(5, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12))) / 3 + (Val(st13(3, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12)) * 2) / 3
			qmz2 = qmz2 + (Val(st13(1, 12)) * Val(st12(2, 12)) * Val(st12(2, 12))) / 2 + (Val(st13(7, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12))) / 2 + (Val(st13(5, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12))) / 3 + (Val(st13(3, 12)) / 2 * Val(st12(2, 12)) * Val(st12(2, 12)) * 2) / 3
		End If
		
		' The boxes decide what qmz1 and qmz2 finally hold: Ch3 with Ch4 takes the full totals,
		' Ch3 alone the flag-0 part, neither gives 0, and Ch4 alone keeps the flag-1 part. The
		' _all totals are not changed here.
		If Ch3.Checked = True And Ch4.Checked = True Then
			qmz1 = qmz1_all
			qmz2 = qmz2_all
		End If
		
		If Ch3.Checked = True And Ch4.Checked = False Then
			qmz1 = qmz1_all - qmz1
			qmz2 = qmz2_all - qmz2
		End If
		
		If (Ch3.Checked = False And Ch4.Checked = False) Then
			qmz1 = 0
			qmz2 = 0
		End If
		
		' Both scales are reset so that the scaling step below starts from 0.
		ipodp = 1
		qsc1x = 0
		qsc1y = 0
		
		' ijjdd is 1 only while this code sets the Toolbar3 buttons, and every such block sets it
		' back to 0. Here only buttons 2 and 6 end up checked, the setting used for the end
		' indexes.
		ijjdd = 1
		CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = False
		CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = False
		CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = False
		CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = False
		CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = False
		CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = True
		CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = True
		ijjdd = 0
		
		' qmtrans_tm is held in savedTrans and zeroed for the rism calls, then put back only if it
		' was nonzero.
		savedTrans = 0
		If qmtrans_tm <> 0 Then
			savedTrans = qmtrans_tm
			qmtrans_tm = 0
		End If
		' Step 6 visits only 6 and 12, running rism for each active end; the inner indexes get
		' their rism call in the next loop.
		For i = 6 To 12 Step 6
			itrpro1 = i
			If Check2(2).Checked = False And Val(st12(2, 6)) > 0 And i = 6 Then
				' iop7 is forced to 1 while Option7(i) is checked and dropped back to 0 only if it
				' was not 1 before; the same pattern recurs wherever a button is checked.
				If iop7 = 1 Then savedIop7 = 1 Else savedIop7 = 0
				iop7 = 1
				If Option7(i).Enabled = True Then Option7(i).Checked = True
				If savedIop7 = 0 Then iop7 = 0
				Call rism()
			End If
			
			If Check2(3).Checked = False And Val(st12(2, 12)) > 0 And i = 12 Then
				If iop7 = 1 Then savedIop7 = 1 Else savedIop7 = 0
				iop7 = 1
				If Option7(i).Enabled = True Then Option7(i).Checked = True
				If savedIop7 = 0 Then iop7 = 0
				Call rism()
			End If
		Next 
		If savedTrans <> 0 Then qmtrans_tm = savedTrans
		savedTrans = 0
		
		rowCount = 0
		
		jmm(1) = 0
		jmm_(1) = 0
		jmm(2) = 0
		jmm_(2) = 0
		jmm(3) = 0
		jmm_(3) = 0
		
		' jqjx(i) is st12(1,i) times the cube of st12(0,i), divided by 12; the system below uses
		' the ratios jqjx(7)/jqjx(k).
		For i = 6 To 12
			jqjx(i) = Val(st12(1, i)) * Val(st12(0, i)) ^ 3 / 12
		Next 
		
		' rowCount is the number of unknowns: the enabled count among 8 to 11 plus one for each
		' checked end box, so at most 6. With 8 to 11 enabled and both boxes checked it is 6.
		For i = 8 To 11
			If Option7(i).Enabled = True Then rowCount = rowCount + 1
		Next 
		If Check2(2).Checked = True Then rowCount = rowCount + 1
		If Check2(3).Checked = True Then rowCount = rowCount + 1
		
		ipodp = 1
		prevJpri = 0
		prevQplm = 0
		prevJpriAll = 0
		prevQplmAll = 0
		prevJpriM = 0
		prevQplmM = 0
		prevJpriAllM = 0
		prevQplmAllM = 0
		
		' activeSpan ends as the highest index both checked and enabled, or 0.
		For i = 6 To 12
			If Option7(i).Checked = True And Option7(i).Enabled = True Then activeSpan = i
		Next 
		endSpan = 0
		' Builds the right-hand sides index by index. endSpan becomes the first disabled index, or
		' 12 once index 11 is enabled. GoTo tag1 with i set to 7 handles index 7 in the same pass,
		' so Next then moves on to 8.
		For i = 6 To 12
tag1: 
			If Option7(i).Enabled = False Then
				If endSpan = 0 Then endSpan = i
			Else
				If i = 11 Then endSpan = 12
				If iop7 = 1 Then savedIop7 = 1 Else savedIop7 = 0
				iop7 = 1
				If Option7(i).Enabled = True Then Option7(i).Checked = True
				If savedIop7 = 0 Then iop7 = 0
				
				' These eight values are zeroed before rism and risqq run and read right after
				' them, so those calls must fill them for index i.
				jpri = 0
				qplm = 0
				
				jpri_all = 0
				qplm_all = 0
				
				jpri_m = 0
				qplm_m = 0
				
				jpri_all_m = 0
				qplm_all_m = 0
				
				itrpro1 = i
				' An inactive left end goes straight to index 7 without any call.
				If i = 6 And (Val(st12(2, i)) = 0 Or Check2(2).Checked = True) Then
					i = 7
					GoTo tag1
				End If
				
				' An inactive right end stops the loop here; an active one still gets its risqq
				' call below before the loop ends.
				If i = 12 And (Val(st12(2, i)) = 0 Or Check2(3).Checked = True) Then Exit For
				
				ijjdd = 1
				CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = False
				CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = False
				CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = False
				CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = False
				CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = False
				ijjdd = 0
				
				' Ends use buttons 2 and 6; inner indexes get the saved states when Combo6 index
				' is 0, otherwise buttons 1 and 4.
				If i = 6 Or i = 12 Then
					ijjdd = 1
					CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = True
					CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = True
					ijjdd = 0
				Else
					ijjdd = 1
					If Combo6.SelectedIndex = 0 Then
						CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = CBool(button1State)
						CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = CBool(button2State)
						CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = CBool(button4State)
						CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = CBool(button5State)
						CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = CBool(button6State)
					Else
						CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = True
						CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = True
					End If
					ijjdd = 0
				End If
				
				If qmtrans_tm <> 0 Then
					savedTrans = qmtrans_tm
					qmtrans_tm = 0
				End If
				
				' rism runs only for 7 to 11 because the ends had theirs in the Step 6 loop; risqq
				' runs for every index that reaches this point.
				If i > 6 And i < 12 Then Call rism()
				If savedTrans <> 0 Then qmtrans_tm = savedTrans
				savedTrans = 0
				
				risqq()
				
				' Index 6 jumps to 7 before any row is written or prev value copied, so the prev
				' values are still 0 when index 7 is handled.
				If i = 6 Then
					i = 7
					GoTo tag1
				End If
				
				If i = 12 Then Exit For
				
				' Each jpri value is divided by its qplm partner, and kept as is when that partner
				' is 0.
				If qplm <> 0 Then jpri = jpri / qplm
				If qplm_all <> 0 Then jpri_all = jpri_all / qplm_all
				If qplm_m <> 0 Then jpri_m = jpri_m / qplm_m
				If qplm_all_m <> 0 Then jpri_all_m = jpri_all_m / qplm_all_m
				
				' Column 7 takes the _all pair and column 8 the plain pair. With Check2(2)
				' checked, index i fills row i - 6 and index 7 uses only its own term; otherwise
				' index i fills row i - 7 and index 7 writes nothing but seeds the prev values.
				If Check2(2).Checked = True Then
					If Val(st12(2, 7)) <> 0 And i = 7 Then
						jm(1, 7) = -6 * ((qplm_all * (Val(st12(2, 7)) - jpri_all)) / Val(st12(2, 7)))
					ElseIf Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then 
						' Each row is -6 times (prev qplm * prev jpri / previous length, times
						' that index's jqjx ratio) plus (qplm * (length - jpri) / length, times
						' this index's ratio), the ratio being jqjx(7)/jqjx(k). Equal jqjx,
						' lengths 4 and 5, prev pair 10 and 2, current pair 6 and 2 give -6 * (5 +
						' 3.6) = -51.6.
						jm(2, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 7)) + (qplm_all * (Val(st12(2, 8)) - jpri_all)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(3, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm_all * (Val(st12(2, 9)) - jpri_all)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(4, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm_all * (Val(st12(2, 10)) - jpri_all)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(5, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm_all * (Val(st12(2, 11)) - jpri_all)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					End If
					
					If Val(st12(2, 7)) <> 0 And i = 7 Then
						jm(1, 8) = -6 * ((qplm * (Val(st12(2, 7)) - jpri)) / Val(st12(2, 7)))
					ElseIf Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then 
						jm(2, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 7)) + (qplm * (Val(st12(2, 8)) - jpri)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(3, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm * (Val(st12(2, 9)) - jpri)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(4, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm * (Val(st12(2, 10)) - jpri)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(5, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm * (Val(st12(2, 11)) - jpri)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					Else
					End If
				Else
					If Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then
						' Without the left box the first row also receives qmz1_all times
						' st12(2,7) in column 7, and qmz1 times it in column 8.
						jm(1, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 7)) + (qplm_all * (Val(st12(2, 8)) - jpri_all)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8)) + qmz1_all * Val(st12(2, 7))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(2, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm_all * (Val(st12(2, 9)) - jpri_all)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(3, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm_all * (Val(st12(2, 10)) - jpri_all)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(4, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm_all * (Val(st12(2, 11)) - jpri_all)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					End If
					
					If Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then
						jm(1, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 7)) + (qplm * (Val(st12(2, 8)) - jpri)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8)) + qmz1 * Val(st12(2, 7))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(2, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm * (Val(st12(2, 9)) - jpri)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(3, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm * (Val(st12(2, 10)) - jpri)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(4, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm * (Val(st12(2, 11)) - jpri)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					Else
					End If
					
				End If
				
				' The _m pairs go through the same formulas and are subtracted into the same
				' cells, so each cell ends with both parts combined.
				If Check2(2).Checked = True Then
					If Val(st12(2, 7)) <> 0 And i = 7 Then
						jm(1, 7) = jm(1, 7) - 6 * ((qplm_all_m * (Val(st12(2, 7)) - jpri_all_m)) / Val(st12(2, 7)))
					ElseIf Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then 
						jm(2, 7) = jm(2, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 7)) + (qplm_all_m * (Val(st12(2, 8)) - jpri_all_m)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(3, 7) = jm(3, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm_all_m * (Val(st12(2, 9)) - jpri_all_m)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(4, 7) = jm(4, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm_all_m * (Val(st12(2, 10)) - jpri_all_m)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(5, 7) = jm(5, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm_all_m * (Val(st12(2, 11)) - jpri_all_m)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					End If
					
					If Val(st12(2, 7)) <> 0 And i = 7 Then
						jm(1, 8) = jm(1, 8) - 6 * ((qplm_m * (Val(st12(2, 7)) - jpri_m)) / Val(st12(2, 7)))
					ElseIf Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then 
						jm(2, 8) = jm(2, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 7)) + (qplm_m * (Val(st12(2, 8)) - jpri_m)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(3, 8) = jm(3, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm_m * (Val(st12(2, 9)) - jpri_m)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(4, 8) = jm(4, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm_m * (Val(st12(2, 10)) - jpri_m)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(5, 8) = jm(5, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm_m * (Val(st12(2, 11)) - jpri_m)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					Else
					End If
				Else
					If Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then
						jm(1, 7) = jm(1, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 7)) + (qplm_all_m * (Val(st12(2, 8)) - jpri_all_m)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(2, 7) = jm(2, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm_all_m * (Val(st12(2, 9)) - jpri_all_m)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(3, 7) = jm(3, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm_all_m * (Val(st12(2, 10)) - jpri_all_m)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(4, 7) = jm(4, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm_all_m * (Val(st12(2, 11)) - jpri_all_m)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					End If
					
					If Val(st12(2, 7)) <> 0 And Val(st12(2, 8)) <> 0 And i = 8 Then
						jm(1, 8) = jm(1, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 7)) + (qplm_m * (Val(st12(2, 8)) - jpri_m)) / Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					ElseIf Val(st12(2, 8)) <> 0 And Val(st12(2, 9)) <> 0 And i = 9 Then 
						jm(2, 8) = jm(2, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 8)) * jqjx(7) / jqjx(8) + (qplm_m * (Val(st12(2, 9)) - jpri_m)) / Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					ElseIf Val(st12(2, 9)) <> 0 And Val(st12(2, 10)) <> 0 And i = 10 Then 
						jm(3, 8) = jm(3, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 9)) * jqjx(7) / jqjx(9) + (qplm_m * (Val(st12(2, 10)) - jpri_m)) / Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					ElseIf Val(st12(2, 10)) <> 0 And Val(st12(2, 11)) <> 0 And i = 11 Then 
						jm(4, 8) = jm(4, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, 10)) * jqjx(7) / jqjx(10) + (qplm_m * (Val(st12(2, 11)) - jpri_m)) / Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					Else
					End If
				End If
				
				' Kept for the next index, whose row shares this index's term.
				prevJpri = jpri
				prevQplm = qplm
				prevJpriAll = jpri_all
				prevQplmAll = qplm_all
				
				prevJpriM = jpri_m
				prevQplmM = qplm_m
				prevJpriAllM = jpri_all_m
				prevQplmAllM = qplm_all_m
			End If
		Next 
		
		ipodp = 0
		
		' With Combo6 index 0 the system is not solved; jmm and jmm_ keep their earlier values,
		' with entries 1 to 3 zeroed above.
		If Combo6.SelectedIndex = 0 Then GoTo L1
		
		' With the right box checked, a closing row is built from the last handled index, endSpan
		' - 1, with only its prev term; it is row endSpan - 6 or endSpan - 7 depending on the left
		' box. With 7 to 11 enabled and the left box checked, endSpan = 12 gives row 6.
		If Check2(2).Checked = True Then
			If Check2(3).Checked = True Then jm(endSpan - 6, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
			If Check2(3).Checked = True Then jm(endSpan - 6, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
		Else
			If Check2(3).Checked = True Then jm(endSpan - 7, 7) = -6 * ((prevQplmAll * prevJpriAll) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
			If Check2(3).Checked = True Then jm(endSpan - 7, 8) = -6 * ((prevQplm * prevJpri) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
		End If
		
		If Check2(2).Checked = True Then
			If Check2(3).Checked = True Then jm(endSpan - 6, 7) = jm(endSpan - 6, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
			If Check2(3).Checked = True Then jm(endSpan - 6, 8) = jm(endSpan - 6, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
		Else
			If Check2(3).Checked = True Then jm(endSpan - 7, 7) = jm(endSpan - 7, 7) - 6 * ((prevQplmAllM * prevJpriAllM) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
			If Check2(3).Checked = True Then jm(endSpan - 7, 8) = jm(endSpan - 7, 8) - 6 * ((prevQplmM * prevJpriM) / Val(st12(2, endSpan - 1)) * jqjx(7) / jqjx(endSpan - 1))
		End If
		
		' An active right end adds qmz2_all and qmz2 times st12(2, endSpan - 1) into the last
		' inner row, the row just before where a closing row would go.
		If Check2(3).Checked = False And Val(st12(2, 12)) > 0 Then
			If Check2(2).Checked = True Then
				jm(endSpan - 7, 7) = jm(endSpan - 7, 7) + qmz2_all * Val(st12(2, endSpan - 1))
				jm(endSpan - 7, 8) = jm(endSpan - 7, 8) + qmz2 * Val(st12(2, endSpan - 1))
			Else
				jm(endSpan - 8, 7) = jm(endSpan - 8, 7) + qmz2_all * Val(st12(2, endSpan - 1))
				jm(endSpan - 8, 8) = jm(endSpan - 8, 8) + qmz2 * Val(st12(2, endSpan - 1))
			End If
		End If
		
		' Fills columns 1 to 6 as a tridiagonal matrix: each row holds the previous length times
		' its ratio, twice the sum of both neighbours on the diagonal, and the next length times
		' its ratio, the ratio being jqjx(7)/jqjx(k), which is 1 for index 7. The entry right of
		' the diagonal is zeroed on the last row so the system ends at rowCount.
		For i = 1 To rowCount
			If Check2(2).Checked = True Then
				' With the left box checked, row 1 couples only to index 7: 2 * st12(2,7) on the
				' diagonal and st12(2,7) beside it.
				If i = 1 And rowCount > 1 Then
					jm(i, 1) = 2 * Val(st12(2, 7))
					jm(i, 2) = Val(st12(2, 7))
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 1 And rowCount = 1 Then 
					jm(i, 1) = 2 * Val(st12(2, 7))
					jm(i, 2) = 0
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 2 And rowCount > 2 Then 
					jm(i, 1) = Val(st12(2, 7))
					jm(i, 2) = 2 * (Val(st12(2, 7)) + Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					jm(i, 3) = Val(st12(2, 8)) * jqjx(7) / jqjx(8)
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 2 And rowCount = 2 Then 
					jm(i, 1) = Val(st12(2, 7))
					jm(i, 2) = 2 * (Val(st12(2, 7)) + Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 3 And rowCount > 3 Then 
					jm(i, 1) = 0
					jm(i, 2) = Val(st12(2, 8)) * jqjx(7) / jqjx(8)
					jm(i, 3) = 2 * (Val(st12(2, 8)) * jqjx(7) / jqjx(8) + Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					jm(i, 4) = Val(st12(2, 9)) * jqjx(7) / jqjx(9)
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 3 And rowCount = 3 Then 
					jm(i, 1) = 0
					jm(i, 2) = Val(st12(2, 8)) * jqjx(7) / jqjx(8)
					jm(i, 3) = 2 * (Val(st12(2, 8)) * jqjx(7) / jqjx(8) + Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 4 And rowCount > 4 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = Val(st12(2, 9)) * jqjx(7) / jqjx(9)
					jm(i, 4) = 2 * (Val(st12(2, 9)) * jqjx(7) / jqjx(9) + Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					jm(i, 5) = Val(st12(2, 10)) * jqjx(7) / jqjx(10)
					jm(i, 6) = 0
				ElseIf i = 4 And rowCount = 4 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = Val(st12(2, 9)) * jqjx(7) / jqjx(9)
					jm(i, 4) = 2 * (Val(st12(2, 9)) * jqjx(7) / jqjx(9) + Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 5 And rowCount = 6 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = 0
					jm(i, 4) = Val(st12(2, 10)) * jqjx(7) / jqjx(10)
					jm(i, 5) = 2 * (Val(st12(2, 10)) * jqjx(7) / jqjx(10) + Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					jm(i, 6) = Val(st12(2, 11)) * jqjx(7) / jqjx(11)
				ElseIf i = 5 And rowCount = 5 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = 0
					jm(i, 4) = Val(st12(2, 10)) * jqjx(7) / jqjx(10)
					jm(i, 5) = 2 * (Val(st12(2, 10)) * jqjx(7) / jqjx(10) + Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					jm(i, 6) = 0
				ElseIf i = 6 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = Val(st12(2, 11)) * jqjx(7) / jqjx(11)
					' A checked right box closes with diagonal 2 * st12(2,11) * ratio and no
					' further term.
					jm(i, 6) = 2 * Val(st12(2, 11)) * jqjx(7) / jqjx(11)
				Else
				End If
			Else
				' Without the left box the unknowns start one index later, so row 1 already spans
				' indexes 7 and 8.
				If i = 1 And rowCount > 1 Then
					jm(i, 1) = 2 * (Val(st12(2, 7)) + Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					jm(i, 2) = Val(st12(2, 8)) * jqjx(7) / jqjx(8)
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 1 And rowCount = 1 Then 
					jm(i, 1) = 2 * (Val(st12(2, 7)) + Val(st12(2, 8)) * jqjx(7) / jqjx(8))
					jm(i, 2) = 0
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 2 And rowCount > 2 Then 
					jm(i, 1) = Val(st12(2, 8)) * jqjx(7) / jqjx(8)
					jm(i, 2) = 2 * (Val(st12(2, 8)) * jqjx(7) / jqjx(8) + Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					jm(i, 3) = Val(st12(2, 9)) * jqjx(7) / jqjx(9)
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 2 And rowCount = 2 Then 
					jm(i, 1) = Val(st12(2, 8)) * jqjx(7) / jqjx(8)
					jm(i, 2) = 2 * (Val(st12(2, 8)) * jqjx(7) / jqjx(8) + Val(st12(2, 9)) * jqjx(7) / jqjx(9))
					jm(i, 3) = 0
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 3 And rowCount > 3 Then 
					jm(i, 1) = 0
					jm(i, 2) = Val(st12(2, 9)) * jqjx(7) / jqjx(9)
					jm(i, 3) = 2 * (Val(st12(2, 9)) * jqjx(7) / jqjx(9) + Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					jm(i, 4) = Val(st12(2, 10)) * jqjx(7) / jqjx(10)
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 3 And rowCount = 3 Then 
					jm(i, 1) = 0
					jm(i, 2) = Val(st12(2, 9)) * jqjx(7) / jqjx(9)
					jm(i, 3) = 2 * (Val(st12(2, 9)) * jqjx(7) / jqjx(9) + Val(st12(2, 10)) * jqjx(7) / jqjx(10))
					jm(i, 4) = 0
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 4 And rowCount > 4 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = Val(st12(2, 10)) * jqjx(7) / jqjx(10)
					jm(i, 4) = 2 * (Val(st12(2, 10)) * jqjx(7) / jqjx(10) + Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					jm(i, 5) = Val(st12(2, 11)) * jqjx(7) / jqjx(11)
					jm(i, 6) = 0
				ElseIf i = 4 And rowCount = 4 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = Val(st12(2, 10)) * jqjx(7) / jqjx(10)
					jm(i, 4) = 2 * (Val(st12(2, 10)) * jqjx(7) / jqjx(10) + Val(st12(2, 11)) * jqjx(7) / jqjx(11))
					jm(i, 5) = 0
					jm(i, 6) = 0
				ElseIf i = 5 Then 
					jm(i, 1) = 0
					jm(i, 2) = 0
					jm(i, 3) = 0
					jm(i, 4) = Val(st12(2, 11)) * jqjx(7) / jqjx(11)
					jm(i, 5) = 2 * Val(st12(2, 11)) * jqjx(7) / jqjx(11)
					jm(i, 6) = 0
				Else
				End If
			End If
		Next 
		
		' Forward elimination: each row's entry left of the diagonal is removed using the row
		' above, updating its diagonal and both right-hand sides. Nothing else changes, because
		' the row above has no entries past the one right of its diagonal. Rows past rowCount are
		' not visited.
		For i = 2 To rowCount
			If i = 2 Then
				factor = jm(2, 1)
				jm(2, 1) = 0
				jm(2, 2) = jm(2, 2) + factor * -jm(1, 2) / jm(1, 1)
				jm(2, 7) = jm(2, 7) - factor * jm(1, 7) / jm(1, 1)
				jm(2, 8) = jm(2, 8) - factor * jm(1, 8) / jm(1, 1)
			End If
			
			If i = 3 Then
				factor = jm(3, 2)
				jm(3, 2) = 0
				jm(3, 3) = jm(3, 3) + factor * -jm(2, 3) / jm(2, 2)
				jm(3, 7) = jm(3, 7) - factor * jm(2, 7) / jm(2, 2)
				jm(3, 8) = jm(3, 8) - factor * jm(2, 8) / jm(2, 2)
			End If
			
			If i = 4 Then
				factor = jm(4, 3)
				jm(4, 3) = 0
				jm(4, 4) = jm(4, 4) + factor * -jm(3, 4) / jm(3, 3)
				jm(4, 7) = jm(4, 7) - factor * jm(3, 7) / jm(3, 3)
				jm(4, 8) = jm(4, 8) - factor * jm(3, 8) / jm(3, 3)
			End If
			
			If i = 5 Then
				factor = jm(5, 4)
				jm(5, 4) = 0
				jm(5, 5) = jm(5, 5) + factor * -jm(4, 5) / jm(4, 4)
				jm(5, 7) = jm(5, 7) - factor * jm(4, 7) / jm(4, 4)
				jm(5, 8) = jm(5, 8) - factor * jm(4, 8) / jm(4, 4)
			End If
			
			If i = 6 Then
				factor = jm(6, 5)
				jm(6, 5) = 0
				jm(6, 6) = jm(6, 6) + factor * -jm(5, 6) / jm(5, 5)
				jm(6, 7) = jm(6, 7) - factor * jm(5, 7) / jm(5, 5)
				jm(6, 8) = jm(6, 8) - factor * jm(5, 8) / jm(5, 5)
			End If
		Next 
		
		' All six results are zeroed so that unknowns past rowCount read 0; rowCount = 0 leaves
		' all of them 0.
		jmm(1) = 0
		jmm(2) = 0
		jmm(3) = 0
		jmm(4) = 0
		jmm(5) = 0
		jmm(6) = 0
		
		jmm_(1) = 0
		jmm_(2) = 0
		jmm_(3) = 0
		jmm_(4) = 0
		jmm_(5) = 0
		jmm_(6) = 0
		
		' Only the pass where i equals rowCount does anything: the last unknown is its right-hand
		' side divided by its diagonal.
		For i = rowCount To 1 Step -1
			If i = rowCount And i = 6 Then
				jmm(6) = jm(6, 7) / jm(6, 6)
				jmm_(6) = jm(6, 8) / jm(6, 6)
			End If
			
			If i = rowCount And i = 5 Then
				jmm(5) = jm(5, 7) / jm(5, 5)
				jmm_(5) = jm(5, 8) / jm(5, 5)
			End If
			
			If i = rowCount And i = 4 Then
				jmm(4) = jm(4, 7) / jm(4, 4)
				jmm_(4) = jm(4, 8) / jm(4, 4)
			End If
			
			If i = rowCount And i = 3 Then
				jmm(3) = jm(3, 7) / jm(3, 3)
				jmm_(3) = jm(3, 8) / jm(3, 3)
			End If
			
			If i = rowCount And i = 2 Then
				jmm(2) = jm(2, 7) / jm(2, 2)
				jmm_(2) = jm(2, 8) / jm(2, 2)
			End If
			
			If i = rowCount And i = 1 Then
				jmm(1) = jm(1, 7) / jm(1, 1)
				jmm_(1) = jm(1, 8) / jm(1, 1)
			End If
		Next 
		
		' Back substitution: each earlier unknown subtracts the entry right of its diagonal times
		' the next solved value, then divides by its diagonal. Diagonals 4 and 3, a right-side
		' entry of 1 and right-hand sides 9 and 6 give jmm(2) = 2 and jmm(1) = (9 - 2) / 4 = 1.75.
		For i = rowCount - 1 To 1 Step -1
			If i = 5 Then
				jmm(5) = (jm(5, 7) - jm(5, 6) * jmm(6)) / jm(5, 5)
				jmm_(5) = (jm(5, 8) - jm(5, 6) * jmm_(6)) / jm(5, 5)
			End If
			
			If i = 4 Then
				jmm(4) = (jm(4, 7) - jm(4, 5) * jmm(5)) / jm(4, 4)
				jmm_(4) = (jm(4, 8) - jm(4, 5) * jmm_(5)) / jm(4, 4)
			End If
			
			If i = 3 Then
				jmm(3) = (jm(3, 7) - jm(3, 4) * jmm(4)) / jm(3, 3)
				jmm_(3) = (jm(3, 8) - jm(3, 4) * jmm_(4)) / jm(3, 3)
			End If
			
			If i = 2 Then
				jmm(2) = (jm(2, 7) - jm(2, 3) * jmm(3)) / jm(2, 2)
				jmm_(2) = (jm(2, 8) - jm(2, 3) * jmm_(3)) / jm(2, 2)
			End If
			
			If i = 1 Then
				jmm(1) = (jm(1, 7) - jm(1, 2) * jmm(2)) / jm(1, 1)
				jmm_(1) = (jm(1, 8) - jm(1, 2) * jmm_(2)) / jm(1, 1)
			End If
		Next 
L1: 
		' With iop7 = 0, Graf4 is cleared to white and the pictures in p3 and p4 are removed.
		If iop7 = 0 Then
			Graf4.Clear(System.Drawing.Color.White)
			p3.Image = Nothing
			p3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
			p3.BackgroundImage = Nothing
			p4.Image = Nothing
		End If
		
		firstScaleLeft = 0
		firstScaleRight = 0
		
		' Each range starts at its end total. When qrmmaxi holds a value for index 7 on the left,
		' or for the last enabled inner index on the right, that value's absolute size is added to
		' the total's: column 1 for a positive total, column 3 for a negative one. A total of -20
		' with qrmmaxi(7,3) = 5 gives 25.
		rangeLeft = qmz1_all
		rangeRight = qmz2_all
		
		lastSpan = 0
		For i = 7 To 11
			If Option7(i).Enabled = True Then lastSpan = i
		Next 
		
		scaleLeft = 0
		scaleRight = 0
		
		If qmz1_all > 0 And qrmmaxi(7, 1) <> 0 Then rangeLeft = qmz1_all + Math.Abs(qrmmaxi(7, 1))
		If qmz1_all < 0 And qrmmaxi(7, 3) <> 0 Then rangeLeft = Math.Abs(qmz1_all) + Math.Abs(qrmmaxi(7, 3))
		
		If lastSpan <> 0 Then
			If qmz2_all > 0 And qrmmaxi(lastSpan, 1) <> 0 Then rangeRight = qmz2_all + Math.Abs(qrmmaxi(lastSpan, 1))
			If qmz2_all < 0 And qrmmaxi(lastSpan, 3) <> 0 Then rangeRight = Math.Abs(qmz2_all) + Math.Abs(qrmmaxi(lastSpan, 3))
		End If
		
		' A scale fits a range into half of p4's height less 60: height 460 and range 50 give 400
		' / 2 / 50 = 4. A zero range leaves the scale 0.
		If rangeLeft <> 0 Then scaleLeft = (p4.ClientRectangle.Height - 60) / 2 / System.Math.Abs(rangeLeft)
		If Check2(2).Checked = False And Val(st12(2, 6)) > 0 And qsc1x = 0 And rangeLeft <> 0 Then firstScaleLeft = (p4.ClientRectangle.Height - 60) / 2 / System.Math.Abs(rangeLeft)
		If rangeRight <> 0 Then scaleRight = (p4.ClientRectangle.Height - 60) / 2 / System.Math.Abs(rangeRight)
		If Check2(3).Checked = False And Val(st12(2, 12)) > 0 And qsc1x = 0 And rangeRight <> 0 Then firstScaleRight = (p4.ClientRectangle.Height - 60) / 2 / System.Math.Abs(rangeRight)
		
		' qsc1x, reset to 0 above, becomes the smaller nonzero scale among the active ends; with
		' no active end it stays 0 and the next two tests cannot lower it.
		If qsc1x = 0 Then
			If firstScaleLeft <> 0 Then qsc1x = firstScaleLeft
			If firstScaleRight <> 0 And qsc1x = 0 Then qsc1x = firstScaleRight
			If firstScaleLeft <> 0 And firstScaleRight <> 0 And firstScaleLeft > firstScaleRight Then qsc1x = firstScaleRight
		End If
		
		If Check2(2).Checked = False And Val(st12(2, 6)) > 0 And scaleLeft <> 0 And scaleLeft < qsc1x Then qsc1x = scaleLeft
		If Check2(3).Checked = False And Val(st12(2, 12)) > 0 And scaleRight <> 0 And scaleRight < qsc1x Then qsc1x = scaleRight
		
		' q collects the largest value over the active indexes; each index first calls rkorr, and
		' qmsle and qmspr are read after it.
		q = 0
		irisq = 2
		
		For i = 6 To 12
			itrpro = i
			If i = 6 And (Val(st12(2, i)) = 0 Or Check2(2).Checked = True) Then GoTo tag2
			If i = 12 And (Val(st12(2, i)) = 0 Or Check2(3).Checked = True) Then GoTo tag2
			If Option7(i).Enabled = False Then GoTo tag2
			Call rkorr()
			' For index 7 with Combo6 index 0, button 2 checked, the right box clear and qmspr
			' nonzero, the value is 1.5 times |qmspr| over the length: qmspr = 8 and length 4 give
			' 3. Otherwise it is |qmsle - qmspr| over the length: 30 and -10 over 4 give 10.
			If Combo6.SelectedIndex = 0 And qmspr <> 0 And Check2(3).Checked = False And itrpro = 7 And _Toolbar3_Button2.Checked Then
				q1 = Math.Abs(qmspr - -qmspr / 2) / Val(st12(2, i))
				If q1 > q Then q = q1
			Else
				q1 = Math.Abs(qmsle - qmspr) / Val(st12(2, i))
				If q1 > q Then q = q1
			End If
tag2: 
		Next 
		
		' A nonzero qsc1y is combined with q by adding the range it already covers, so the scale
		' can only shrink: half-height 100, qsc1y = 5 and q = 5 give q = 25 and qsc1y = 4.
		If q <> 0 And qsc1y <> 0 Then
			q = ((p3.ClientRectangle.Height - 60) / 2 / qsc1y) + q
			qsc1y = (p3.ClientRectangle.Height - 60) / 2 / q
		End If
		
		' Otherwise qsc1y covers q alone; q = 0 leaves it as it is.
		If q <> 0 And qsc1y = 0 Then qsc1y = (p3.ClientRectangle.Height - 60) / 2 / q
		
' L2 is the direct entry for imntop = 1. With imntop = 0, qrmaxi and qrmmaxi are cleared again
' after the scaling has read them, before the per-index calls.
L2: 
		If imntop = 0 Then
			For i = 6 To 12
				For col = 1 To 20
					qrmaxi(i, col) = 0
				Next 
			Next 
			
			For i = 6 To 12
				For col = 1 To 6
					qrmmaxi(i, col) = 0
				Next 
			Next 
		End If
		
		' Last pass. imntop = 1 limits it to the index checked on entry, and a nonzero iop9 limits
		' it to that index. Option7(i) is checked before the activity tests, so an enabled end
		' index is checked even when it is then skipped.
		For i = 6 To 12
			savedIop7 = 0
			
			If imntop = 1 And i <> checkedSpan Then GoTo tag3
			If iop9 <> 0 And iop9 <> i Then GoTo tag3
			
			If iop7 = 1 Then savedIop7 = 1
			iop7 = 1
			If Option7(i).Enabled = True Then Option7(i).Checked = True
			If savedIop7 = 0 Then iop7 = 0
			
			itrpro = i
			If i = 6 And (Val(st12(2, i)) = 0 Or Check2(2).Checked = True) Then GoTo tag3
			If i = 12 And (Val(st12(2, i)) = 0 Or Check2(3).Checked = True) Then GoTo tag3
			If Option7(i).Enabled = False Then GoTo tag3
			
			ijjdd = 1
			CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = False
			CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = False
			CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = False
			CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = False
			CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = False
			ijjdd = 0
			
			If i = 6 Or i = 12 Then
				ijjdd = 1
				CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = True
				CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = True
				ijjdd = 0
			Else
				ijjdd = 1
				If Combo6.SelectedIndex = 0 Then
					CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = CBool(button1State)
					CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = CBool(button2State)
					CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = CBool(button4State)
					CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = CBool(button5State)
					CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = CBool(button6State)
				Else
					CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = True
					CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = True
				End If
				ijjdd = 0
			End If
			
			' And binds tighter than Or: rism runs when iqtrans is 0, or when iqtrans is 1 with
			' tmrtmr 1, except when qmtrans_tm is nonzero and formt.Option7(i) is unchecked. A
			' skipped rism still goes on to the risqq test.
			If iqtrans = 1 And tmrtmr = 1 Or iqtrans = 0 Then
				If iqtrans = 1 And tmrtmr = 1 And qmtrans_tm <> 0 And Not formt.Option7(i).Checked Then GoTo tag4
				Call rism()
			End If
tag4: 
			' risqq runs when iqtrans is 0, or iqtrans is 1 with tmrtmr 2 or 0, except for tmrtmr
			' 2 when qmtrans_tq is nonzero and formt.Option7(i) is unchecked. Any other iqtrans
			' calls neither.
			If iqtrans = 1 And tmrtmr = 2 Or iqtrans = 1 And tmrtmr = 0 Or iqtrans = 0 Then
				If iqtrans = 1 And tmrtmr = 2 And qmtrans_tq <> 0 And Not formt.Option7(i).Checked Then GoTo tag3
				risqq()
			End If
tag3: 
		Next 
		
		' Buttons go back to the states saved at the latest pass through L0.
		itrpro = 0
		ijjdd = 1
		CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = CBool(button1State)
		CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = CBool(button2State)
		CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = CBool(button4State)
		CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = CBool(button5State)
		CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = CBool(button6State)
		ijjdd = 0
		' The imntop = 1 path stops here, so the Option7 buttons hidden at the start stay hidden;
		' no grid was hidden on that path.
		If imntop = 1 Then Exit Sub
		
		Option7(activeSpan).Checked = True
		If Combo6.SelectedIndex = 0 Then Toolbar3.Visible = True
		
		' Buttons are shown again only when imntop is 0; checkedSpan is checked after activeSpan,
		' so it is the one left checked when both are set.
		For i = 6 To 12
			If imntop = 0 Then Option7(i).Visible = True
			If iop7 = 1 Then savedIop7 = 1 Else savedIop7 = 0
			iop7 = 1
			If checkedSpan = i Then Option7(i).Checked = True
			If savedIop7 = 0 Then iop7 = 0
		Next 
		
		' SelectedIndex - 10 > -9 means an index of 2 or more. The run repeats from L0 when that
		' holds, dsyss differs from Val(sys99) by more than 1 (dsyss = 5 with sys99 equal to 7
		' qualifies), and either the command line is empty or kcom exceeds 6.
		If Combo6.SelectedIndex - 10 > -9 And (dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo L0
		
		' Shows again the grid that was visible on entry; shownGrid = 0 shows none.
		If shownGrid = 1 Then MS1.Visible = True
		If shownGrid = 4 Then MS4.Visible = True
		If shownGrid = 5 Then MS5.Visible = True
		If shownGrid = 6 Then MS6.Visible = True
	End Sub
End Class
End Namespace
