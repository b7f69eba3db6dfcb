' Handles the form's menu and label clicks: it reads design coefficients and crack-width limits
' from input boxes, writes them into menu captions, and switches dependent options on or off.
' Every numeric entry takes the same path. The first comma is swapped for a dot so Val can parse
' it, the value is formatted, and any comma the current locale puts back is swapped again. Most
' handlers copy sys8 into sys9. kur_Click and m_Click set kbet and then call meny.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Scripting
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	Public WithEvents ktre1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fot75 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fot50 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fot40 As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Stores the safety factor in the caption itself, with a value below 1 raised to 1.0. For
	''' example, "0,5" becomes "0.5", Val gives 0.5, and the caption starts with "1.0".
	''' </summary>
	Public Sub ktre1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ktre1.Click
		Dim Sidn As String
		Dim i As Short
		Sidn = InputBox("Введите значение коэффициента запаса", "Поперечная арматура", "")
		If Sidn = "" Then Exit Sub
		' InStr finds only the first comma, so only one is replaced.
		i = InStr(1, Sidn, ",", CompareMethod.Text) 'замена , на .(чтобы перевести в вал)
		If i > 0 Then
			Sidn = VB.Left(Sidn, i - 1) & "." & VB.Right(Sidn, Len(Sidn) - i)
		End If
		sys9 = sys8
		If Val(Sidn) < 1 Then Sidn = "1.0"
		ktre1.Text = Format(Val(Sidn), "0.0") & " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
		If Val(Sidn) = 0 Then ktre1.Text = Format(1, "0.0") & " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
		Sidn = ktre1.Text
		' Format may write a comma as the decimal separator, so the finished caption is scanned
		' again. The label text after the number contains no comma, so only the number is
		' affected.
		i = InStr(1, Sidn, ",", CompareMethod.Text)
		If i > 0 Then
			Sidn = VB.Left(Sidn, i - 1) & "." & VB.Right(Sidn, Len(Sidn) - i)
		End If
		ktre1.Text = Sidn
	End Sub
	Public Sub kur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kur.Click
		Dim knjz As String
		Dim i, j As Short
		knjz = InputBox("Введите значение коэффициента условий работы для Rb и Rbt", "Бетон", "")
		If knjz = "" Then Exit Sub
		i = InStr(1, knjz, ",", CompareMethod.Text) 'замена , на .(чтобы перевести в вал)
		If i > 0 Then
			knjz = VB.Left(knjz, i - 1) & "." & VB.Right(knjz, Len(knjz) - i)
		End If
		' Rounds to one decimal, so "1,26" is stored as "1.3".
		knjz = Format(Val(knjz), "0.0")
		i = InStr(1, knjz, ",", CompareMethod.Text)
		If i > 0 Then
			knjz = VB.Left(knjz, i - 1) & "." & VB.Right(knjz, Len(knjz) - i)
		End If
		' A value that rounds to zero, such as "0.04" giving "0.0", leaves the caption unchanged.
		If Val(knjz) = 0 Then Exit Sub
		kur.Text = knjz & " - Коэффициент условий работы (yb)"
		' j stops at the first index from 1 to 16 whose entry is checked, or ends at 17 if none
		' is.
		For j = 1 To 16
			sys9 = sys8
			If m(j).Checked = True Then Exit For
		Next j
		kbet = j
		meny()
	End Sub
	Private Sub Label11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label11.Click
	End Sub
	Private Sub Label17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label17.Click
		' Clicking this label acts exactly like choosing the mnvrprt menu item.
		mnvrprt_Click(mnvrprt, New System.EventArgs())
	End Sub
	Public Sub m_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m.Click
		Dim Index As Short = m.GetIndex(eventSender)
		sys9 = sys8
		kbet = Index
		meny()
		' hthy items 0, 2 and 4 are enabled only when index 17 is chosen.
		If kbet = 17 Then
			hthy(0).Enabled = True
			hthy(2).Enabled = True
			hthy(4).Enabled = True
		Else
			hthy(0).Enabled = False
			hthy(2).Enabled = False
			hthy(4).Enabled = False
		End If
	End Sub
	Public Sub mksewji_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mksewji.Click
		Dim knjz As String
		Dim i As Short
		knjz = InputBox("Введите значение МАХ допустимой ширины продолжительного раскрытия трещины, мм", "Трещины", "")
		i = InStr(1, knjz, ",", CompareMethod.Text)
		' sys9 is assigned before the empty-input check, so it changes even when the prompt is
		' cancelled.
		sys9 = sys8
		If i > 0 Then
			knjz = VB.Left(knjz, i - 1) & "." & VB.Right(knjz, Len(knjz) - i)
		End If
		' "0.0#" keeps up to two decimals, so "0,25" becomes "0.25" and "0,3" becomes "0.3". An
		' empty reply gives "0.0" and exits below.
		knjz = Format(Val(knjz), "0.0#")
		i = InStr(1, knjz, ",", CompareMethod.Text)
		If i > 0 Then
			knjz = VB.Left(knjz, i - 1) & "." & VB.Right(knjz, Len(knjz) - i)
		End If
		If knjz = "" Or Val(knjz) = 0 Then Exit Sub
		mksewji.Text = knjz & " (мм) - Допустимая ширина продолжительного раскрытия (метал. арматура)"
	End Sub
	Public Sub mksewji1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mksewji1.Click
		Dim knjz As String
		Dim i As Short
		knjz = InputBox("Введите значение МАХ допустимой ширины непродолжительного раскрытия трещины, мм", "Трещины", "")
		i = InStr(1, knjz, ",", CompareMethod.Text)
		sys9 = sys8
		If i > 0 Then
			knjz = VB.Left(knjz, i - 1) & "." & VB.Right(knjz, Len(knjz) - i)
		End If
		knjz = Format(Val(knjz), "0.0#")
		i = InStr(1, knjz, ",", CompareMethod.Text)
		If i > 0 Then
			knjz = VB.Left(knjz, i - 1) & "." & VB.Right(knjz, Len(knjz) - i)
		End If
		If knjz = "" Or Val(knjz) = 0 Then Exit Sub
		mksewji1.Text = knjz & " (мм) - Допустимая ширина непродолжительного раскрытия (метал. арматура)"
	End Sub
	Public Sub mn_progib_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mn_progib.Click
		Dim Index As Short = mn_progib.GetIndex(eventSender)
		' Item 0 can be checked only while mnvrprt is checked. Checking it enables fot75, fot50
		' and fot40, and unchecking it disables them again.
		If Index = 0 Then
			If mn_progib(0).Checked = True Then
				mn_progib(0).Checked = False
				fot75.Enabled = False
				fot50.Enabled = False
				fot40.Enabled = False
			Else
				If mnvrprt.Checked = False Then
					MsgBox("Расчет на прогиб выполняется при включенном расчете на трещинообразование", MsgBoxStyle.Information, "Расчет на прогиб")
					Exit Sub
				Else
					mn_progib(0).Checked = True
					fot75.Enabled = True
					fot50.Enabled = True
					fot40.Enabled = True
				End If
			End If
		End If
		If Index = 1 Then
			If mn_progib(1).Checked = True Then
				mn_progib(1).Checked = False
			Else
				' Item 1 can be checked only while dfr is checked; otherwise a message is shown
				' and the state is left as it was.
				If dfr.Checked = False Then
					MsgBox("Расчет по огнестойкости выполняется при включенном расчете на продольное армирование", MsgBoxStyle.Information, "Расчет на прогиб")
				Else
					mn_progib(1).Checked = True
				End If
			End If
		End If
	End Sub
	Public Sub mnuplt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuplt.Click
		qrmmaxcrc3 = 0
		' This form stays disabled while Fm4 is shown modelessly with Show.
		Me.Enabled = False
		Fm4.Opacity = 100
		Fm4.Visible = True
		Fm4.Show()
		Fm4.Activate()
		sys9 = sys8
	End Sub
End Class
End Namespace
