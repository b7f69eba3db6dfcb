' Drives an input form's text boxes and timers. Each Enter handler prompts for a value with
' InputBox, turns its first comma into a period, stores it, and moves focus to Command9(7). The
' TextChanged handlers act only while IsInitializing is True. Several of them clean the text and
' then, unless iris1uu is 1, run zapomq, ris1, risq, ch3jk and, when ikons is 0, rism. Timer10
' counts down dott before enabling the controls. Timer11 and Timer12 handle a locked-file check, a
' delayed tmr8 call and shutdown. zapoms5_ copies Form4.MS5 into one of formt's MS5 grids.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' SB1, Frame5 and the menu items below are among the controls that Timer10_Tick enables or
	''' shows once its countdown reaches zero.
	''' </summary>
	Public WithEvents SB1 As System.Windows.Forms.StatusStrip
	Public WithEvents Timer10 As System.Windows.Forms.Timer
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents dop As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents poper As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mntre As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mn_progib1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents dsf As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuplt As System.Windows.Forms.ToolStripMenuItem
	Private Sub zapoms5_()
		
		Dim j As Short
		Dim i As Short
		' Only the first checked Option7 from 6 to 12 is used, because Exit For stops the scan. If
		' none is checked, nothing is copied.
		For j = 6 To 12
			If Option7(j).Checked Then
				' Setting Rows to 1 before resizing clears any data rows left in the target grid.
				' The loop starts at row 1, so row 0 is not copied and only columns 0 to 2 are.
				formt.MS5(j).Rows = 1
				formt.MS5(j).Rows = Form4.MS5.Rows
				For i = 1 To Form4.MS5.Rows - 1
					formt.MS5(j).Row = i
					Form4.MS5.Row = i
					formt.MS5(j).Col = 0
					Form4.MS5.Col = 0
					formt.MS5(j).Text = Form4.MS5.Text
					formt.MS5(j).Col = 1
					Form4.MS5.Col = 1
					formt.MS5(j).Text = Form4.MS5.Text
					formt.MS5(j).Col = 2
					Form4.MS5.Col = 2
					formt.MS5(j).Text = Form4.MS5.Text
				Next 
				Exit For
			End If
		Next 
	End Sub
	Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged
		
		If IsInitializing = True Then
			Dim ss As String
			Dim i As Short
			ss = Text10.Text
			
			' Only the first comma is replaced, so "1,5" becomes "1.5".
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				' Writing Text back raises TextChanged again. The nested call sees the corrected
				' text and runs the redraw chain, and then this call continues and runs it too.
				Text10.Text = ss
			End If
			' When a minus appears anywhere, the first character is dropped, so "-2.5" becomes
			' "2.5".
			i = InStr(1, ss, "-")
			If i > 0 Then
				ss = VB.Right(ss, Len(ss) - 1)
				Text10.Text = ss
			End If
			If iris1uu = 1 Then Exit Sub
			
			
			Call zapomq()
			Call ris1()
			Call risq()
			
			
			
			Call ch3jk()
			
			' rism runs only when ikons is 0. Timer1_Tick makes the same choice, calling risq
			' instead.
			If ikons = 0 Then Call rism()
		End If
	End Sub
	Private Sub Text10_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.Enter
		Dim i As Short
		
		' ss is the shared field here, not a local. A cancelled or empty prompt leaves the box
		' unchanged.
		ss = InputBox("Задайте значение", "Исходные данные",  , -1, -1)
		
		i = InStr(1, ss, ",")
		If i > 0 Then
			ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
		End If
		
		If ss <> "" Then Text10.Text = ss
		' With focus moved away, the next entry into the box raises Enter again and prompts again.
		Command9(7).Focus()
	End Sub
	Private Sub Text100_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text100.Enter
		Dim i As Short
		
		ss = InputBox("Задайте значение", "Исходные данные",  , -1, -1)
		
		i = InStr(1, ss, ",")
		If i > 0 Then
			ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
		End If
		
		If ss <> "" Then Text100.Text = ss
		Command9(7).Focus()
	End Sub
	Private Sub Text14_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.Enter
		Dim i As Short
		
		ss = InputBox("Задайте значение", "Исходные данные",  , -1, -1)
		
		i = InStr(1, ss, ",")
		If i > 0 Then
			ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
		End If
		
		If ss <> "" Then Text14.Text = ss
		Command9(7).Focus()
	End Sub
	Private Sub Text140_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text140.Enter
		Dim i As Short
		
		ss = InputBox("Задайте значение", "Исходные данные",  , -1, -1)
		
		i = InStr(1, ss, ",")
		If i > 0 Then
			ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
		End If
		
		If ss <> "" Then Text140.Text = ss
		Command9(7).Focus()
	End Sub
	Private Sub Text16_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text16.Enter
		Dim i As Short
		
		ss = InputBox("Задайте значение", "Исходные данные",  , -1, -1)
		
		i = InStr(1, ss, ",")
		If i > 0 Then
			ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
		End If
		
		If ss <> "" Then Text16.Text = ss
		Command9(7).Focus()
	End Sub
	Private Sub Text160_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text160.Enter
		Dim i As Short
		
		ss = InputBox("Задайте значение", "Исходные данные",  , -1, -1)
		
		i = InStr(1, ss, ",")
		If i > 0 Then
			ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
		End If
		
		If ss <> "" Then Text160.Text = ss
		Command9(7).Focus()
	End Sub
	Private Sub Text14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.TextChanged
		
		If IsInitializing = True Then
			Dim ss As String
			Dim i As Short
			ss = Text14.Text
			
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				Text14.Text = ss
			End If
			i = InStr(1, ss, "-")
			If i > 0 Then
				ss = VB.Right(ss, Len(ss) - 1)
				Text14.Text = ss
			End If
			If iris1uu = 1 Then Exit Sub
			Call zapomq()
			Call ris1()
			Call risq()
			
			
			
			Call ch3jk()
			
			If ikons = 0 Then Call rism()
		End If
	End Sub
	Private Sub Text16_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text16.TextChanged
		
		If IsInitializing = True Then
			Dim ss As String
			Dim i As Short
			ss = Text16.Text
			
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				Text16.Text = ss
			End If
			i = InStr(1, ss, "-")
			If i > 0 Then
				ss = VB.Right(ss, Len(ss) - 1)
				Text16.Text = ss
			End If
			If iris1uu = 1 Then Exit Sub
			Call zapomq()
			Call ris1()
			Call risq()
			
			
			
			Call ch3jk()
			
			If ikons = 0 Then Call rism()
		End If
	End Sub
	Private Sub Text100_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text100.TextChanged
		
		If IsInitializing = True Then
			Dim ss As String
			Dim i As Short
			ss = Text100.Text
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				Text100.Text = ss
			End If
			i = InStr(1, ss, "-")
			If i > 0 Then
				ss = VB.Right(ss, Len(ss) - 1)
				Text100.Text = ss
			End If
			If iris1uu = 1 Then Exit Sub
			
			Call zapomq()
			Call ris1()
			Call risq()
			
			
			
			Call ch3jk()
			
			If ikons = 0 Then Call rism()
		End If
	End Sub
	Private Sub Text140_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text140.TextChanged
		
		If IsInitializing = True Then
			Dim ss As String
			Dim i As Short
			ss = Text140.Text
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				Text140.Text = ss
			End If
			i = InStr(1, ss, "-")
			If i > 0 Then
				ss = VB.Right(ss, Len(ss) - 1)
				Text140.Text = ss
			End If
			If iris1uu = 1 Then Exit Sub
			
			Call zapomq()
			Call ris1()
			Call risq()
			
			
			
			Call ch3jk()
			
			If ikons = 0 Then Call rism()
		End If
	End Sub
	Private Sub Text160_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text160.TextChanged
		
		If IsInitializing = True Then
			Dim ss As String
			Dim i As Short
			ss = Text160.Text
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				Text160.Text = ss
			End If
			i = InStr(1, ss, "-")
			If i > 0 Then
				ss = VB.Right(ss, Len(ss) - 1)
				Text160.Text = ss
			End If
			If iris1uu = 1 Then Exit Sub
			
			Call zapomq()
			Call ris1()
			Call risq()
			
			
			
			Call ch3jk()
			
			If ikons = 0 Then Call rism()
		End If
	End Sub
	''' <summary>
	''' Unlike the handlers above, this one has no Handles clause. It rewrites the text only when a
	''' comma was typed.
	''' </summary>
	Private Sub Text20_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		If IsInitializing = True Then
			
			ss = Text20.Text
			Dim i As Short
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				' Val reads only a period as the decimal point. Format can produce a comma under
				' the current culture, which the second replacement turns back. For example,
				' "3,25" becomes "3.25", then 3.25, then "3.3".
				ss = Format(Val(ss), "0.#")
				
				i = InStr(1, ss, ",")
				If i > 0 Then
					ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				End If
				Text20.Text = ss
			End If
		End If
	End Sub
	Private Sub Text21_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		If IsInitializing = True Then
			
			ss = Text21.Text
			Dim i As Short
			
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				' The "0.0" format always keeps one decimal, so "7,04" becomes "7.0".
				ss = Format(Val(ss), "0.0")
				
				i = InStr(1, ss, ",")
				If i > 0 Then
					ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				End If
				Text21.Text = ss
			End If
		End If
	End Sub
	Private Sub Text22_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		If IsInitializing = True Then
			
			ss = Text22.Text
			Dim i As Short
			i = InStr(1, ss, ",")
			If i > 0 Then
				ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				ss = Format(Val(ss), "0.0")
				
				i = InStr(1, ss, ",")
				If i > 0 Then
					ss = VB.Left(ss, i - 1) & "." & VB.Right(ss, Len(ss) - i)
				End If
				Text22.Text = ss
			End If
		End If
	End Sub
	Private Sub Text26_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text26.Click
		Dim Index As Short = Text26.GetIndex(eventSender)
		
		' Only element 0 of the Text26 array forwards its click to hrthdcd_Click.
		If Index = 0 Then hrthdcd_Click(hrthdcd, New System.EventArgs())
	End Sub
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' This is a one-shot timer that disables itself on every tick. tmrtmr 1 selects qmtrans_tm
		' and 2 selects qmtrans_tq. Any other value leaves qmtrans_tt as it is and takes the Else
		' branch.
		Timer1.Enabled = False
		
		If tmrtmr = 1 Then qmtrans_tt = qmtrans_tm
		If tmrtmr = 2 Then qmtrans_tt = qmtrans_tq
		
		If tmrtmr = 1 Then
			Call ch3jk()
			' The form is re-enabled before redrawing. With tmrtmr 1, ch3jk runs first, then rism
			' or risq depending on ikons, then rist.
			If Not Me.Enabled Then Me.Enabled = True
			If ikons = 0 Then Call rism() Else Call risq()
			
			Call rist()
		Else
			If Not Me.Enabled Then Me.Enabled = True
			
			Call risq()
			
			Call rist()
		End If
	End Sub
	Private Sub Timer10_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' While dott is nonzero, each tick shows the label and decrements it. For dott 3 the label
		' reads "Ключ...(ожидайте---> 3)", and Str adds the leading space.
		If dott = 0 Then
			Timer10.Enabled = False
			kl.Text = "Ключ"
			Frame1.Enabled = True
			Frame2.Enabled = True
			Frame3.Enabled = True
			Frame8(1).Enabled = True
			Frame5.Enabled = True
			Frame7.Enabled = True
			mnuplt.Visible = True
			mnufile.Visible = True
			mnbe.Visible = True
			mntre.Visible = True
			mn_progib1.Visible = True
			frgr.Visible = True
			dop.Visible = True
			poper.Visible = True
			dsf.Visible = True
			mnuspravka1.Visible = True
			cmdrasch(0).Visible = True
			SB1.Enabled = True
			Command9(1).Enabled = True
			Command9(4).Enabled = True
			Command9(9).Enabled = True
			Command9(0).Enabled = True
			Toolbar4.Enabled = True
			Command7.Enabled = True
			Frame1.Enabled = True
			If kl.Visible = True Then
				Text28.Text = "ok!"
				' The mutex is created only when the program was started without command-line
				' arguments. Its name depends on whether kl is visible.
				If VB.Command = "" Then
					mutexvalue = CreateMutex(0, 1, "ZENMETRO-TALDELIX_ok!")
				End If
			Else
				Text28.Text = "ok"
				If VB.Command = "" Then
					mutexvalue = CreateMutex(0, 1, "ZENMETRO-TALDELIX_ok")
				End If
			End If
			' Showing and then hiding Form5 loads it without leaving it on screen.
			Form5.Show()
			Form5.Hide()
			Me.Focus()
		Else
			kl.Text = "Ключ...(ожидайте" & New String("-"c, CInt(dott)) & ">" & Str(dott) & ")"
			dott = dott - 1
		End If
	End Sub
	Private Sub Timer11_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer11.Tick
		Timer11.Enabled = False
		On Error GoTo 5
		' The open is tried only without command-line arguments. File number 11 stays open with
		' LockWrite after this handler returns.
		If VB.Command = "" Then
			FileOpen(11, stempdir_ & "zag", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)
		End If
		Exit Sub
5:
		
		' Any error in the open, for example when the file is already locked, lands here and
		' enables Timer12(0), which shuts the program down.
		Timer12(0).Enabled = True
		
	End Sub
	
	
	Private Sub Timer12_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer12.Tick
		Dim Index As Short = Timer12.GetIndex(eventSender)
		' Element 1 is one-shot: it disables itself before calling tmr8.
		If Index = 1 And Timer12(1).Enabled Then
			
			Timer12(1).Enabled = False
			Call tmr8()
			Exit Sub
		End If
		If Index = 0 Then
			Timer12(0).Enabled = False
			' sys8 is saved to sys9 before the forms close. f_otv, prodav, formt and formq each
			' get "end" in a text box before closing. End then terminates the process, so the
			' index 2 check below is never reached from this path.
			sys9 = sys8
			Form2.Close()
			Form3.Close()
			Fm4.Close()
			F4.Close()
			bdan.Close()
			Form4.Close()
			f_otv.Text5.Text = "end"
			f_otv.Close()
			prodav.Text4.Text = "end"
			prodav.Close()
			poppod.Close()
			formt.Text4.Text = "end"
			formt.Close()
			formq.Text14.Text = "end"
			formq.Close()
			kifa.Close()
			Form5.Close()
			keyhttp.Close()
			End
		End If
		If Index = 2 Then
			Timer12(2).Enabled = False
			' Element 2 replays the TextChanged handling of Text1(2) with empty event arguments.
			Text1_TextChanged(Text1(2), New System.EventArgs())
		End If
	End Sub
	Private Sub tmr8()
		Dim i As Short
		' "0" formats the sum with no decimal places.
		s11sys = Format(2 * dsys + 345763 + 200, "0")
		Dim sx As String
		sx = VB.Left(s11sys, 2)
		' The first two and last two digits stay in place, and the digits between them are
		' reversed. For example, "1234567" becomes "12" + "543" + "67", giving "1254367". With
		' four digits or fewer the loop does not run.
		For i = Len(s11sys) - 2 To 3 Step -1
			sx = sx & Mid(s11sys, i, 1)
		Next i
		s11sys = sx & VB.Right(s11sys, 2)

		' s11sys1 is set to "1" every time tmr8 runs.
		s11sys1 = "1"
	End Sub
End Class
End Namespace
