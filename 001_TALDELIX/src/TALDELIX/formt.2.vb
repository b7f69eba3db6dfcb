' Copies reinforcement values already entered on the main balka form into this form, then calls
' ris. Each command button first checks that the main form's check mode is on and that the needed
' diameter, count and, for Command3, step are set. When they are, it writes them into this form's
' text and combo boxes. Editing or selecting in Combo1, Combo2 or Combo4 also calls ris. ch3jk
' sets the shared ikons flag from balka settings and the st12 table.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class formt
	Inherits System.Windows.Forms.Form
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	''' <summary>
	''' Sets ikons to 1 in any of three cases: Combo6 on balka has a selection past the first item,
	''' Check2 item 2 is cleared and st12(2, 6) parses above zero, or Check2 item 3 is cleared and
	''' st12(2, 12) does. Only when none of these holds does ikons stay 0 and Option7 item 7 become
	''' checked.
	''' </summary>
	Private Sub ch3jk()
		ikons = 0
		If balka.Combo6.SelectedIndex > 0 Then
			ikons = 1
		ElseIf Not balka.Check2.Item(2).Checked And Val(st12(2, 6)) > 0 Then
			ikons = 1
		ElseIf Not balka.Check2.Item(3).Checked And Val(st12(2, 12)) > 0 Then
			ikons = 1
		Else
			Option7.Item(7).Checked = True
		End If
		
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' The checks run in order, so the user is told about the first missing setting. Val gives
		' 0 for empty or non-numeric text, so a blank count field is caught like a zero count.
		If Not balka.errtg.Checked Then
			MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", 48, "Продольное армирование")
		ElseIf kchr = -1 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", 48, "Продольное армирование")
		ElseIf Val(balka.krst.Text) = 0 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", 48, "Продольное армирование")
		Else
			Text1.Text = Val(balka.krst.Text)
			' Setting SelectedIndex raises Combo1's SelectedIndexChanged, which already calls ris,
			' so ris runs a second time on the next line.
			If kchr <> -1 Then Combo1.SelectedIndex = kchr
			ris()
		End If
		
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		If Not balka.errtg.Checked Then
			MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", 48, "Продольное армирование")
		ElseIf kchs = -1 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", 48, "Продольное армирование")
		ElseIf Val(balka.ksst.Text) = 0 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", 48, "Продольное армирование")
		Else
			Text2.Text = Val(balka.ksst.Text)
			If kchs <> -1 Then Combo2.SelectedIndex = kchs
			ris()
		End If
		
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		' Unlike Command1 and Command2, this check reads efrf1 and also needs a nonzero step in
		' shh. For example, kst3 "4" and shh "150" give Text5 4 and Text3 150.
		If Not balka.efrf1.Checked Then
			MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", 48, "Поперечное армирование")
		ElseIf kchp = -1 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", 48, "Продольное армирование")
		ElseIf Val(balka.kst3.Text) = 0 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", 48, "Продольное армирование")
		ElseIf Val(balka.shh.Text) = 0 Then
			MsgBox("Для выполнения команды в основном окне необходимо задать шаг стержней.", 48, "Продольное армирование")
		Else
			Text5.Text = Val(balka.kst3.Text)
			Text3.Text = Val(balka.shh.Text)
			If kchp <> -1 Then Combo3.SelectedIndex = kchp
			ris()
		End If
		
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		MsgBox("Следует задавать общее количество вертикальных вертикальных стержней поперечной арматуры в сечении. В расчете на восприятие крутящего момента учитываются только крайние стержни поперечной арматуры (по периметру сечения).", 64, "Справка")
	End Sub
	
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		ris()
	End Sub
	
	''' <summary>
	''' Both the selection and text events call ris, so typing a value updates at once, and picking
	''' an item can call ris twice.
	''' </summary>
	Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
		ris()
	End Sub
	
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
		ris()
	End Sub
	
	Private Sub Combo2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.TextChanged
		ris()
	End Sub
	
	Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.SelectedIndexChanged
		ris()
	End Sub
	
	Private Sub Combo4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.TextChanged
		ris()
	End Sub
End Class
End Namespace
