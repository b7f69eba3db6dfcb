Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class formt
	Inherits System.Windows.Forms.Form

	
	''' <summary>
	''' Pastes each picture into Form3.R1 after its heading via the clipboard, then shows Form3. Any
	''' failure jumps to ERR2, so Form3 is not shown.
	''' </summary>
	Private Sub ere1()
		
		redss()
		Dim vik As Short
        ' When Check6 is checked, only P1 is pasted. The diagrams and tables are skipped.
        If Check6.CheckState = CheckState.Checked Then GoTo 200
        On Error GoTo ERR2
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(balka.p2.Image)
		
		
		
		k_bufer = 0
		
		' Retries SetImage up to three times while the clipboard still holds no image. It calls
		' bufer on the third try.
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
			My.Computer.Clipboard.SetImage(balka.p2.Image)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				Call bufer()
				
			End If
		Loop 
		
		' InStr is 1-based and returns 0 when the heading is missing. In that case the paste lands
		' at offset 21 near the start of the text.
		Dim vs As Integer = InStr(1, Form3.R1.Text, "Схема (все нагрузки)")
        Form3.R1.SelectionStart = vs + 21
        Form3.R1.SelectionLength = 0
        ' &H302 is WM_PASTE. It inserts the clipboard image at the zero-length selection set just
        ' above.
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(img33_)
		
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
			My.Computer.Clipboard.SetImage(img33_)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				Call bufer()
				
			End If
		Loop 
		
        vs = InStr(1, Form3.R1.Text, "Эпюра Q (все нагрузки)")
        Form3.R1.SelectionStart = vs + 23
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(img44_)
		
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
			My.Computer.Clipboard.SetImage(img44_)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				Call bufer()
				
			End If
		Loop 
		
        vs = InStr(1, Form3.R1.Text, "Эпюра M (все нагрузки)")
        Form3.R1.SelectionStart = vs + 23
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
		' The T diagram is pasted only when Text1(11) is nonzero or MS4 has more than two rows.
		If Val(balka.Text1(11).Text) <> 0 Or balka.MS4.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(img55_)
			
			k_bufer = 0
			
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				
                My.Computer.Clipboard.SetImage(img55_)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then
					Call bufer()
					
				End If
			Loop 
			
            vs = InStr(1, Form3.R1.Text, "Эпюра T")
            Form3.R1.SelectionStart = vs + 8
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		End If
		
		
		If balka.MS4.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(balka.MS4.Picture)
			
			k_bufer = 0
			
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				
                My.Computer.Clipboard.SetImage(balka.MS4.Picture)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then
					
					Call bufer()
					
				End If
			Loop 
			
            vs = InStr(1, Form3.R1.Text, "ие моменты")
            Form3.R1.SelectionStart = vs + 11
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		End If
		
		If balka.MS1.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(balka.MS1.Picture)
			
			k_bufer = 0
			
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				
                My.Computer.Clipboard.SetImage(balka.MS1.Picture)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then
					
					Call bufer()
					
				End If
			Loop 
			
            vs = InStr(1, Form3.R1.Text, "ые силы")
            Form3.R1.SelectionStart = vs + 8
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		End If
200: 
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
            My.Computer.Clipboard.SetImage(P1.Image)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				
				Call bufer()
				
			End If
		Loop 
		
        vs = InStr(1, Form3.R1.Text, "чение:")
        Form3.R1.SelectionStart = vs + 6
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
        ' Leaves the clipboard empty after the last paste.
        My.Computer.Clipboard.Clear()
		vik = 0
		
		Form3.Show()
        On Error GoTo 0
        Exit Sub

ERR2: 
		MsgBox("Ошибка при доступе к буферу обмена !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Отчет ")
        On Error GoTo 0
	End Sub
	
	
	' "Расчет для текущего пролета".
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		ere1()
	End Sub
	
	Private Sub formt_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Hides the window first, so it disappears whether or not closing is cancelled.
		Me.Visible = False
		' With an empty Text4, the close is cancelled and the form stays alive hidden. balka is
		' shown and activated again, and its Timer14 is restarted.
		If Text4.Text = "" Then
			e.Cancel = True

			balka.Timer14.Enabled = True
			balka.Visible = True
			
			balka.Activate()
		End If
	End Sub
	
	
	Private Sub Check6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckedChanged
		If Check6.CheckState = CheckState.Checked Then
			p2.Image = Nothing
			p3.Image = Nothing
			p4.Image = Nothing
			p5.Image = Nothing
			
			Frame14.Enabled = True
		Else
			Frame14.Enabled = False
			
			' Clones are used so these boxes do not share Image objects with balka. balka's p2 to
			' p5 must hold images, or Clone fails on Nothing.
			p2.Image = balka.p2.Image.Clone
			p3.Image = balka.p3.Image.Clone
			p4.Image = balka.p4.Image.Clone
			p5.Image = balka.p5.Image.Clone
		End If
	End Sub
	
	Private Sub _Option7_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option7_7.CheckedChanged
		
	End Sub
	
	Private Sub formt_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback
		
	End Sub
End Class
End Namespace
