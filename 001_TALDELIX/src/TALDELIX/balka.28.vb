' Decides, when ergr is checked, whether compressed reinforcement is needed by comparing qa0 with
' qar, and reports the verdict to Text5 and, if kot is 1, to Form3.R1.
Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	'=========================================================================
	'                             Программа BALKA
	'                     Расчёт элементов ж/б конструкций
	'                             Курсовой проект
	'=========================================================================
	
	'------------------------------------------------------------------------------------

	Private Sub kkvvz()
		'================================================================
		'    Подбор продольной арматур
		'================================================================
		If qa0 >= qar And ergr.Checked Then
			' Equality qa0 = qar also counts as needing compressed reinforcement.
			kvz = 1
			Text5.Text = Text5.Text & "Aм >= Ar - требуется сжатая арматура" & s13
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Aм >= Ar - требуется сжатая арматура" & s13
			' The message box shows only when there are no command-line arguments, kpod is not 1,
			' and kpaptr and ivn are both zero.
			If kpod <> 1 And kpaptr = 0 And Command() = "" And ivn = 0 Then _
				MsgBox("Предельная работа сечения - Ам >= Ar, будет установлена по расчету сжатая арматура. Чтобы этого избежать необходимо увеличить размеры сечения или повысить класс бетона.", MsgBoxStyle.Information, "Продольное армирование")
		End If
		
		
		If qa0 < qar And ergr.Checked Then 
			' Unlike the other branch, Text5 gets this line only when b_otchet is true.
			If b_otchet Then Text5.Text = Text5.Text & "Aм < Ar - сжатая арматура не требуется" & s13
			' ikkv is set only when qdsvn is negative and either kwall1 is 1 or the command line
			' starts with svaya with kcom at most 2.
			If ((kwall1 = 1) Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2)) And qdsvn < 0 Then ikkv = 1
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Aм < Ar - сжатая арматура не требуется" & s13
		End If
	End Sub
	
End Class
End Namespace
