' Checks where loads and segments sit along a span against spacing limits, keeps the reinforcement
' combo lists in step, reads and validates section inputs, and handles the form's mode buttons.
' Check5 fills qh0, which the four jj checks turn into a 3*qh0 limit in beam mode or a 2.4*qh0
' limit in plate mode, choosing by the caption that Command4_Click cycles. The jj checks report a
' rejected position only through side effects: a note in Form3.R1, a line in Text5 and ijj45 set
' to 1. less_ sets ktra, which Check5 reads, and the combo handlers copy selections into text
' boxes that Check5 later loads.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Flags a position, read from the current MS1 cell, that lies too far along the span: beyond
	''' 3*qh0 in beam mode or 2.4*qh0 in plate mode, past the points in qrmmax4 or qrmmax2, or past
	''' half of qpril. The first limit exceeded writes a note to Form3.R1 (when kot is 1 and bsosr
	''' is False) and a skip line to Text5 (when bsosr is False), then sets ijj45 to 1 and leaves.
	''' ijj45 is only ever set here, never cleared.
	''' </summary>
	Private Sub jj45()

        Dim q0 As Double
        q0 = Val(MS1.Text)
        ' With iop9 equal to 6 the position is measured from the other end of the span, e.g. qpril
        ' 6 and a cell value of 1.5 give q0 = 4.5.
        If iop9 = 6 Then q0 = qpril - q0

        ' Each limit takes three lines that repeat the same test (report, Text5 notice, then flag
        ' and jump), so changing a limit means changing all three. Example: qh0 = 46 gives a beam
        ' limit of 138.
        If q0 > 3 * qh0 And Command4.Text = "Балка" Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 3*h0 !" + vbNewLine
        If q0 > 3 * qh0 And Command4.Text = "Балка" Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > 3 * qh0 And Command4.Text = "Балка" Then ijj45 = 1 : GoTo 10

        If q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 2.4*h0 !" + vbNewLine
        If q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > 2.4 * qh0 And Command4.Text = "Плита" Then ijj45 = 1 : GoTo 10

        ' Positions up to 0.001 past qrmmax4 still pass. A zero qrmmax4, or one equal to qpril45,
        ' turns this test off, as do the checked toolbar button and Option7(6) or Option7(12).
        If q0 > qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Сила за точкой с МАХ положительным моментом !" + vbNewLine
        If q0 > qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then ijj45 = 1 : GoTo 10

        ' The qrmmax2 test has no toolbar or Option7 exclusions, so it runs in every mode once
        ' qrmmax2 is nonzero and differs from qpril45.
        If q0 > qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Сила за точкой с МАХ отрицательным моментом !" + vbNewLine
        If q0 > qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then ijj45 = 1 : GoTo 10
        ' And binds tighter than Or, so this reads (Button6 And Button2) Or Option7(6) Or
        ' Option7(12); in those cases the half-span test is skipped.
        If _Toolbar3_Button6.Checked And _Toolbar3_Button2.Checked Or Option7(6).Checked Or Option7(12).Checked Then GoTo 11

        ' The half-span limit here uses qpril, while jj46 uses qpril45 for the same test.
        If q0 > qpril / 2 Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение L/2 !" + vbNewLine
        If q0 > qpril / 2 Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > qpril / 2 Then ijj45 = 1 : GoTo 10
11:
10:
	End Sub
	
	''' <summary>
	''' Follows the same sequence as jj45 for a segment start read from MS6, with four differences.
	''' The Form3.R1 note depends only on kot, and the Text5 notice depends on b_otchet being True.
	''' The moment-point limits are measured from the far end as qpril45 minus qrmmax4 or qrmmax2.
	''' There is no half-span test.
	''' </summary>
	Private Sub jj45_()

        Dim q0 As Double
        q0 = Val(MS6.Text)
        If iop9 = 6 Then q0 = qpril - q0

        If q0 > 3 * qh0 And Command4.Text = "Балка" Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 3*h0 !" + vbNewLine
        If q0 > 3 * qh0 And Command4.Text = "Балка" Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > 3 * qh0 And Command4.Text = "Балка" Then ijj45 = 1 : GoTo 10

        If q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 2.4*h0 !" + vbNewLine
        If q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > 2.4 * qh0 And Command4.Text = "Плита" Then ijj45 = 1 : GoTo 10

        ' Example: qpril45 6 and qrmmax4 2 give a limit of 4.001, so a start at 4.5 is flagged.
        If q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Начало участка за точкой с МАХ положительным моментом !" + vbNewLine
        If q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then ijj45 = 1 : GoTo 10

        If q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Начало участка за точкой с МАХ отрицательным моментом !" + vbNewLine
        If q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then ijj45 = 1 : GoTo 10

10:
    End Sub
	
	''' <summary>
	''' Checks the end of an MS6 segment (its start plus the column 3 value) by its distance from
	''' the far end, qpril45 - q0. Reading column 3 leaves MS6.Col set to 3 for whatever runs next.
	''' </summary>
	Private Sub jj46_()

        Dim q0 As Double
        q0 = Val(MS6.Text) : MS6.Col = 3 : q0 = q0 + Val(MS6.Text)
        ' A segment that ends exactly at qpril is flagged silently, before the iop9 reversal and
        ' with no report or Text5 line.
        If q0 = qpril Then ijj45 = 1 : GoTo 201
        If iop9 = 6 Then q0 = qpril - q0

        If qpril45 - q0 > 3 * qh0 And Command4.Text = "Балка" Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 3*h0 !" + vbNewLine
        If qpril45 - q0 > 3 * qh0 And Command4.Text = "Балка" Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > 3 * qh0 And Command4.Text = "Балка" Then ijj45 = 1 : GoTo 10

        If qpril45 - q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 2.4*h0 !" + vbNewLine
        If qpril45 - q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > 2.4 * qh0 And Command4.Text = "Плита" Then ijj45 = 1 : GoTo 10

        ' The test reduces to q0 < qrmmax4 - 0.001. For example, qpril45 6, qrmmax4 2.5 and an end
        ' at 2 give 4 > 3.501, so the segment is flagged.
        If qpril45 - q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Начало участка за точкой с МАХ положительным моментом !" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then ijj45 = 1 : GoTo 10

        If qpril45 - q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Начало участка за точкой с МАХ отрицательным моментом !" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If b_otchet = True Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then ijj45 = 1 : GoTo 10
10:
201:
    End Sub
	
	''' <summary>
	''' Mirrors jj45 for a force position in MS1, measuring every limit as the distance qpril45 - q0
	''' from the far end. It uses the same bsosr and kot gating and the same rule for skipping the
	''' half-span test.
	''' </summary>
	Private Sub jj46()

        Dim q0 As Double
        q0 = Val(MS1.Text)
        If iop9 = 6 Then q0 = qpril - q0

        If qpril45 - q0 > 3 * qh0 And Command4.Text = "Балка" Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 3*h0 !" + vbNewLine
        If qpril45 - q0 > 3 * qh0 And Command4.Text = "Балка" Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > 3 * qh0 And Command4.Text = "Балка" Then ijj45 = 1 : GoTo 10

        If qpril45 - q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение 2.4*h0 !" + vbNewLine
        If qpril45 - q0 > 2.4 * qh0 And Command4.Text = "Плита" Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > 2.4 * qh0 And Command4.Text = "Плита" Then ijj45 = 1 : GoTo 10

        If qpril45 - q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Сила за точкой с МАХ положительным моментом !" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax4 + 0.001 And qrmmax4 <> 0 And qrmmax4 <> qpril45 And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then ijj45 = 1 : GoTo 10

        If qpril45 - q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Сила за точкой с МАХ отрицательным моментом !" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > qpril45 - qrmmax2 + 0.001 And qrmmax2 <> 0 And qrmmax2 <> qpril45 Then ijj45 = 1 : GoTo 10
        If _Toolbar3_Button6.Checked And _Toolbar3_Button2.Checked Or Option7(6).Checked Or Option7(12).Checked Then GoTo 11

        If qpril45 - q0 > qpril45 / 2 Then If kot = 1 And bsosr = False Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Привязка превышает значение L/2 !" + vbNewLine
        If qpril45 - q0 > qpril45 / 2 Then If bsosr = False Then Text5.Text = Text5.Text + "Пропускаем - подробности в отчете" + vbNewLine
        If qpril45 - q0 > qpril45 / 2 Then ijj45 = 1 : GoTo 10

11:
10:
	End Sub
	
	''' <summary>
	''' Both mouse-down and mouse-up on any cmdrasch button have one effect: they reset iogne to -1.
	''' </summary>
	Private Sub cmdrasch_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdrasch.MouseDown
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		Dim Index As Short = cmdrasch.GetIndex(eventSender)
		iogne = -1
	End Sub
	
	Private Sub cmdrasch_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdrasch.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		Dim Index As Short = cmdrasch.GetIndex(eventSender)
		iogne = -1
	End Sub
	
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		' The body runs only while IsInitializing is True; at any other time the handler returns
		' at once. The same guard opens every combo handler in this file.
		If Not IsInitializing Then
			Exit Sub
		End If
		Dim Index As Short = Combo1.GetIndex(eventSender)
		
	End Sub
	
	''' <summary>
	''' Sets les and ktra from the text of Combo2: a default les with ktra 0, replaced when one of
	''' the listed substrings occurs. InStr returns 0 when the substring is absent and 1 at the very
	''' start, so the &gt; 1 test matches only text found after the first character. The tests run
	''' in order, so when several match, the last one wins. Check5 reads ktra to decide
	''' qrbt_kopmpozit.
	''' </summary>
	Private Sub less_()
		
		les = 2039432
		
		ktra = 0
		
		If InStr(1, Combo2.Text, "АСК") > 1 Then
			les = 509858
			
			ktra = 1
		End If
		
		If InStr(1, Combo2.Text, "АБК") > 1 Then
			les = 509858
			
			ktra = 1
		End If
		If InStr(1, Combo2.Text, "АУК") > 1 Then
			
			les = 1325631
			ktra = 1
		End If
		
		If InStr(1, Combo2.Text, "ААК") > 1 Then
			
			les = 713801
			ktra = 1
		End If
		
		If InStr(1, Combo2.Text, "АКК") > 1 Then
			
			les = 1019716
			ktra = 1
		End If
		
	End Sub
	
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
		If Not IsInitializing Then
			Exit Sub
		End If
		
		' Combo2, Combo3 and Combo5 act as parallel lists: picking an entry sets the other two to
		' the entry at the same index, so all three need the same length and order. Items(-1)
		' raises an exception, so a selection must exist.
		Combo3.Text = Combo3.Items(Combo2.SelectedIndex).ToString
		Combo5.Text = Combo5.Items(Combo2.SelectedIndex).ToString
		' Copying sys8 into sys9 follows many input changes in this form; Command29 later compares
		' sys9 with sys8.
		sys9 = sys8
		' Entry 23 sets qd(1) to 0.196 and changes the first " 6" in Text2 to " 5". Every other
		' entry sets 0.283 and turns the first " 5" back into " 6". A count of 1 limits each
		' Replace to one occurrence.
		If Combo2.SelectedIndex = 23 Then
			qd(1) = 0.196
			Text2.Text = Replace(Text2.Text, " 6", " 5", 1, 1)
		Else
			qd(1) = 0.283
			Text2.Text = Replace(Text2.Text, " 5", " 6", 1, 1)
		End If
		
	End Sub
	
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
		If Not IsInitializing Then
			Exit Sub
		End If
		Combo2.Text = VB6.GetItemString(Combo2, Combo3.SelectedIndex)
		Combo5.Text = VB6.GetItemString(Combo5, Combo3.SelectedIndex)
		sys9 = sys8
	End Sub
	
	''' <summary>
	''' Loads section geometry, strengths and stirrup data from the Text1 boxes into fields and
	''' checks each value. Every failing test overwrites the local message, so only the last one
	''' survives; the h, b and L tests also move kpod from 1 to 2. Example: h 0.3 with Text1(20) 3
	''' and Text1(25) 2 leaves 0.25, well above 0.012.
	''' </summary>
	Private Sub Check5()

        Dim q0 As String

        qh = Val(Text1(0).Text)

        If qh - (Val(Text1(20).Text) + Val(Text1(25).Text)) / 100# < 0.012 Then q0 = "Значении h при заданных исходных данных слишком мало !" : If kpod = 1 Then kpod = 2
        qb = Val(Text1(1).Text)

        If qb - Val(Text1(20).Text) * 2 / 100# < 0.05 And dfr.Checked = True Then q0 = "Значении b при заданных исходных данных слишком мало для расчета по продольному армированию !" : If kpod = 1 Then kpod = 2

        If qb - Val(Text1(20).Text) * 2 / 100# < 0 And dfr.Checked = True Then q0 = "Значении b при заданных исходных данных слишком мало!" : If kpod = 1 Then kpod = 2

        ' With ktr 0 the span length comes from Text1(2). With ktr 1, Text1(17), Text1(16) and
        ' Text1(26) are read into qm, qx and qxop instead, matching the boxes Command1 shows for
        ' that state.
        If ktr = 0 Then ql = Val(Text1(2).Text)

        If ktr = 0 And ql <= qh Then q0 = "Значении L  слишком мало при такой высоте сечения !" : If kpod = 1 Then kpod = 2

        qra = Val(Combo2.Text)

        If qra <= 0 Then q0 = "Значении Rs слишком мало !" + Str(qra)
        qrb = Val(Text1(5).Text)

        If qrb <= 0 Then q0 = "Значении Rb слишком мало !"
        qrbt = Val(Text1(6).Text)
        ' ktra is set by less_, so less_ must run first for qrbt_kopmpozit to follow the current
        ' Combo2 entry.
        If ktra = 1 Then qrbt_kopmpozit = qrbt Else qrbt_kopmpozit = 0

        If qrbt < 0 Then q0 = "Значение Rt отрицательное !"
        ' qh0 is h scaled by 100, less Text1(20): h 0.5 and Text1(20) 4 give 46, which the jj
        ' checks use for their 3*qh0 or 2.4*qh0 limit.
        qh0 = qh * 100# - Val(Text1(20).Text)
        qs = Val(Text1(12).Text)
        ' The step, Fs and Rsw tests apply only when kta is 1, which Command2 sets.
        If kta = 1 And qs <= 0 Then q0 = "Значение шага должно быть больше нуля !"

        qfs = Val(Text1(14).Text)
        If kta = 1 And qfs <= 0 Then q0 = "Значение Fs должно быть больше нуля !"
        qrsw = Val(Text1(13).Text)
        If kta = 1 And qrsw <= 0 Then q0 = "Значение Rsw должно быть больше нуля !"
        If ktr = 1 Then qm = Val(Text1(17).Text)
        If ktr = 1 Then qx = Val(Text1(16).Text) : qxop = Val(Text1(26).Text)


    End Sub
	
	Private Sub Combo4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.TextChanged
		If Not IsInitializing Then
			Exit Sub
		End If
		' Combo4 feeds Text1(13), which Check5 reads as qrsw; both typing and picking update it.
		Text1(13).Text = Combo4.Text
		sys9 = sys8
	End Sub
	
	Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.SelectedIndexChanged
		If Not IsInitializing Then
			Exit Sub
		End If
		Text1(13).Text = Combo4.Text
		sys9 = sys8
	End Sub
	
	Private Sub Combo5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.SelectedIndexChanged
		If Not IsInitializing Then
			Exit Sub
		End If
		
		Combo3.Text = VB6.GetItemString(Combo3, Combo5.SelectedIndex)
		Combo2.Text = VB6.GetItemString(Combo2, Combo5.SelectedIndex)
	End Sub
	
	''' <summary>
	''' The selected index is the span count less one. Index 0 sets up a single span with the
	''' toolbar shown and Option7(8) to Option7(11) disabled. Higher indexes hide the toolbar and
	''' enable one Option7 per extra span. Both paths end in the same redraw and reset sequence.
	''' </summary>
	Private Sub Combo6_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo6.SelectedIndexChanged
		If Not IsInitializing Then
			Exit Sub
		End If
		
		' iris1uu equal to 1 skips everything below.
		If iris1uu = 1 Then Exit Sub
		
		' While kl is visible, the selection is capped at index 1. The reset re-enters this
		' handler with index 1, which passes the check.
		If (Combo6.SelectedIndex > 1) And (kl.Visible = True) Then
			MsgBox("В деморежиме не более 2 пролетов.", MsgBoxStyle.Exclamation, "Демо")
			Combo6.SelectedIndex = 1
			Exit Sub
		End If
		
		
		If Combo6.SelectedIndex = 0 Then
			Check2(2).Visible = False
			Check2(3).Visible = False
			Toolbar3.Visible = True
			
			Option7(8).Enabled = False
			Option7(9).Enabled = False
			Option7(10).Enabled = False
			Option7(11).Enabled = False
			
			Check2(2).Checked = False
			Check2(3).Checked = False
			
			' Toolbar3 items 1 and 4 are checked, items 2, 5 and 6 are cleared, and Option7(7) is
			' chosen as the single-span defaults.
			CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = True
			CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = False
			
			CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = True
			CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = False
			CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = False
			
			Option7(7).Checked = True
			
			
			Call ch3jk()
			If ikons = 1 Then kmas = 8
		Else
			kmas = 8
			Dim i As Short
			For i = 8 To 11
				' Option7(i) stays enabled while i <= SelectedIndex + 7, so index 2 enables 8 and
				' 9 and disables 10 and 11. A checked option that becomes disabled hands its check
				' to Option7(7).
				If i > Combo6.SelectedIndex + 7 Then
					Option7(i).Enabled = False
					
					If Option7(i).Checked Then Option7(7).Checked = True
				Else
					Option7(i).Enabled = True
					
					' Enabled entries get st12(2, i) = "1" when their stored value reads as zero.
					If Val(st12(2, i)) = 0 Then st12(2, i) = "1"
				End If
			Next 
			
			Check2(2).Visible = True
			Check2(3).Visible = True
			
			Toolbar3.Visible = False
		End If
		
		ris1()
		risq()
		rist()
		Call ch3jk()
		If ikons = 0 Then rism()
		Call chist()
		Call m_obn()
	End Sub
	
	''' <summary>
	''' Zeroes rows 29 to 33 of st14 for columns 6 to 12. Str(0) stores " 0", with the leading space
	''' that Str gives non-negative numbers.
	''' </summary>
	Private Sub m_obn()
		Dim i As Short
		For i = 6 To 12
			st14(29, i) = Str(0)
			st14(30, i) = Str(0)
			st14(31, i) = Str(0)
			st14(32, i) = Str(0)
			st14(33, i) = Str(0)
		Next 
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Abs(ktr - 1) flips between 0 and 1. Every control change below follows the new value,
		' and stat runs last.
		ktr = System.Math.Abs(ktr - 1)
		If ktr = 1 Then
			Text1(2).BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
		Else
			Text1(2).BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
		End If
		Label3(10).Visible = ktr <> 0
		Label3(28).Visible = ktr <> 0
		
		Text1(28).Visible = ktr <> 0
		' hkdj is only ever enabled here, never disabled, and only while ktr1 is 0.
		If ktr = 1 And ktr1 = 0 Then hkdj.Enabled = True
		If ktr = 0 And krs > 2 And ktr1 = 0 Then hkdj.Enabled = True
		
		sys9 = sys8
		Label3(11).Visible = ktr <> 0
		Label3(3).Visible = ktr <> 0
		Label3(7).Visible = ktr <> 0
		Label3(4).Visible = ktr <> 0
		
		Label3(23).Visible = ktr <> 0
		Label3(24).Visible = ktr <> 0
		
		Text1(16).Visible = ktr <> 0
		
		Text1(10).Visible = ktr <> 0
		Text1(8).Visible = ktr <> 0
		Text1(9).Visible = ktr <> 0
		Text1(26).Visible = ktr <> 0
		Text1(27).Visible = ktr <> 0
		' Leaving ktr 1 swaps Image3 back to Text5 when kpod is 0.
		If ktr = 0 And Image3.Visible = True And kpod = 0 Then Text5.Visible = True : Image3.Visible = False
		
		If ktr = 0 Then yth.Enabled = False
		If ktr = 1 And Op6(0).Checked = True Then yth.Enabled = True
		
		If ktr = 1 Then Text5.Height = 175
		If ktr = 0 Then Text5.Height = 240
		Op6(0).Visible = ktr <> 0
		Op6(1).Visible = ktr <> 0
		
		If ktr = 1 Then Text1(17).Visible = True Else Text1(17).Visible = False
		If ktr = 1 Then
			Image1.Visible = False
			Option4.Visible = False : Option5.Visible = False : Option6.Visible = False
			
		Else
			Image1.Visible = True
			If krs = 1 Or krs = 2 Then
				
			Else
				Option4.Visible = False : Option5.Visible = False : Option6.Visible = False
				
			End If
		End If
		Call stat()
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		sys9 = sys8
		' Setting kta to 1 turns on the step, Fs and Rsw checks in Check5 before the calculation
		' handler runs for cmdrasch item 1.
		kta = 1
		cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
	End Sub
	
	Private Sub Command29_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command29.Click
		
		' After the notice, the stored string sys6 is rearranged: the first two and last two
		' characters stay in place and the middle is reversed, so ABCDEFG becomes ABEDCFG. The
		' result goes to both sys6 and sys5.
		MsgBox("После успешной регистрации программы локальным ключом необходимо перезагрузить программу.", 64, "Регистрация локальным ключом")
		s11sys = sys6
		Dim ss1, ss0 As Double
		Dim ss2, s4 As String
		Dim ss6 As Short
		Dim kf As Short
		
		ss2 = VB.Left(s11sys, 2)
		ss6 = CShort(Len(s11sys) - 2)
		
		For kf = ss6 To 3 Step -1
			ss2 = ss2 & Mid(s11sys, kf, 1)
		Next 
		
		sys6 = ss2 & VB.Right(s11sys, 2)
		sys5 = ss2 & VB.Right(s11sys, 2)
		dott = 30
		Timer10.Enabled = True
		Frame6(2).Visible = False
		
		
		Text5.Visible = True
		Image3.Visible = False
		
		sys9 = sys8
		' sys9 has just been set to sys8, so s4 is taken from sys6 here.
		If sys9 = sys8 Then
			s4 = sys6
		Else
			s4 = Text15.Text
		End If
		
		If s4 = "" Then Exit Sub
		' The first and last characters seed dsys3 and dsys2 before Timer2_Tick runs. dsys2 is
		' then reread from the last two characters before yyy runs.
		dsys3 = Val(VB.Left(s4, 1))
		dsys2 = Val(VB.Right(s4, 1))
		
		Call Timer2_Tick(Timer2, New System.EventArgs())
		dsys2 = Val(VB.Right(s4, 2))
		Call yyy()
		ss6 = 0
		Dim ss5 As String
		ss5 = ""
		' Each digit is reduced by its position counter, which cycles from 0 to 9, and wrapped
		' modulo 10, so 375 becomes 363. dsys2 ends as the value of everything after the first
		' three shifted digits.
		For kf = 1 To Len(s4)
			If ss6 > 9 Then ss6 = 0
			ss1 = Val(Mid(s4, kf, 1))
			ss0 = ss1 - ss6
			If ss0 < 0 Then ss0 = ss0 + 10
			ss5 = ss5 & Format(ss0, "0")
			ss6 = ss6 + 1
		Next 
		s4 = ss5
		dsys2 = Val(VB.Right(s4, Len(s4) - 3))
		
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		' kop3 stays 1 while the lower-layer view is restored and is 0 again on both exits.
		kop3 = 1
		Dim i As Short
		For i = 0 To 15
			Option3(i).Enabled = True
		Next 
		
		
		' If the lower layer is already shown, nothing else changes.
		If Frame2.Text = "Армирование (нижняя)" Then kop3 = 0 : GoTo 10
		
		' Leaving the upper layer saves its three boxes to ssj1 to ssj3 and restores the lower
		' values from sra1 to sra3, with kchr selecting the Option3 to check. The next block
		' cannot also run, because the caption has just been changed.
		If Frame2.Text = "Армирование (верхняя)" Then
			Frame2.Text = "Армирование (нижняя)"
			ssj1 = CStr(Text3.Text)
			ssj2 = CStr(Text4.Text)
			ssj3 = CStr(Text6.Text)
			Text3.Text = sra1
			Text4.Text = sra2
			Text6.Text = sra3
			
			If kchr <> -1 Then Option3(kchr).Checked = True
			If kchr = -1 And kchs <> -1 Then Option3(kchs).Checked = False
			Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0FF)
		End If
		
		
		
		' Leaving the transverse view saves its boxes to spo1 to spo3 instead.
		If Frame2.Text = "Армирование (поперечка)" Then
			Frame2.Text = "Армирование (нижняя)"
			sys9 = sys8
			spo1 = CStr(Text3.Text)
			spo2 = CStr(Text4.Text)
			spo3 = CStr(Text6.Text)
			Text3.Text = sra1
			Text4.Text = sra2
			Text6.Text = sra3
			
			If kchr <> -1 Then Option3(kchr).Checked = True
			If kchr = -1 And kchp <> -1 Then Option3(kchp).Checked = False
			Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0FF)
		End If
		kop3 = 0
		
10:
	End Sub
	
	''' <summary>
	''' Cycles the element mode that the jj checks read: beam to plate, then plate to column when
	''' kfw is 9960 or back to beam otherwise, and column to beam. The caption changes first, so the
	''' warning below never stops the switch.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		
		If Command4.Text = "Балка" Then
			Command4.Text = "Плита"
			' The plate warning is skipped when b from Text1(1) exceeds 5 times h from Text1(0)
			' (e.g. h 0.2 and b 1.2) and either kfw is 9960 or none of Combo1(1), Button6,
			' Option7(6) or Option7(12) is showing or checked. It is also skipped when the command
			' line starts with "ton".
			If Val(Text1(1).Text) > 5 * Val(Text1(0).Text) And kfw = 9960 Then GoTo 10
			If Val(Text1(1).Text) > 5 * Val(Text1(0).Text) And Not Combo1(1).Visible And Not _Toolbar3_Button6.Checked And Not Option7(6).Checked And Not Option7(12).Checked Then GoTo 10
			If VB.Left(Command(), 3) <> "ton" Then MsgBox("Условие b>5*h должно выполняться и элемент не должен быть консольным. Рекомендуется отключить режим расчета плиты. Используется в расчете бетонных сечений на поперечную силу без поперечной арматуры. Влияет на определение Смах=3*h0 (для балок) или Смах=2.4*h0 (для плиты с несвободными краями)", 48, "Расчет элементов без поперечной арматуры")
		Else
			If Command4.Text = "Плита" And kfw = 9960 Then
				Command4.Text = "Колонна"
				
			ElseIf Command4.Text = "Плита" And kfw <> 9960 Then 
				Command4.Text = "Балка"
				
			ElseIf Command4.Text = "Колонна" Then 
				Command4.Text = "Балка"
			End If
			
		End If
		
10:
	End Sub
End Class
End Namespace
